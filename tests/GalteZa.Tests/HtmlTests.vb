''' <summary>Job 9: HTML documents converted through Altogether Conversion and Files Regulations RUN.</summary>
Public Class HtmlTests
    ''' <summary>
    ''' The page mixes ordinary text with a title, a class attribute, an entity, a ru element and a
    ''' script, so one expected string shows which of these the conversion rewrites and which it
    ''' leaves as they are.
    ''' </summary>
    Const Page As String = "<html><head><title>Merhaba</title></head><body><p class=""Ya"">merhaba <b>dünya</b> &nbsp; <ru>merhaba</ru></p><script>var ya=1;</script></body></html>"

    <Fact>
    Sub AltogetherConversionConvertsOnlyTheTextOfAPage()
        Using f = Start()
            ' Only the title text, the paragraph word and the bold word change: merhaba becomes
            ' мeрхаба and dünya becomes дюня. The class value Ya, the &nbsp; entity, the Latin
            ' text inside ru and the script body come back exactly as given.
            Assert.Equal("<html><head><title>Мeрхаба</title></head><body><p class=""Ya"">мeрхаба <b>дюня</b> &nbsp; <ru>merhaba</ru></p><script>var ya=1;</script></body></html>", Converted(f, Page))
            ' After Altogether Conversion, CheckBox1 is expected to be checked and TextBox5 to
            ' carry the GalteZa-CONVERTED: mark.
            Assert.True(f.CheckBox1.Checked)
            Assert.StartsWith("GalteZa-CONVERTED:", f.TextBox5.Text)
        End Using
    End Sub

    <Fact>
    Sub HtmDocLinksAddTheHostToImageAndLinkAddresses()
        Const Links As String = "<html><head></head><body><img src=""a.gif""><a href=""b.htm"">x</a></body></html>"
        Const Image As String = "<img src=""http://www.example.org/a.gif"">"
        Const Link As String = "<a href=""http://www.example.org/b.htm"">"
        Using f = Start()
            ' One click on htm doc links turns on both the image address item and the link address
            ' item, which the next assertion checks before any conversion runs.
            f.HtmDocLinksToolStripMenuItem.PerformClick()
            Assert.True(f.İmageAddressAddToolStripMenuItem.Checked And f.LinkAddressAddToolStripMenuItem.Checked)
            ' The queued host is typed into the input box that asks for it, and the last dialog
            ' seen must mention a host address.
            Answer("www.example.org")
            Dim both = Converted(f, Links)
            Assert.Contains(Image, both)
            Assert.Contains(Link, both)
            Assert.Contains("host address", Seen.Last, StringComparison.OrdinalIgnoreCase)
            ' Each item adds the host to its own addresses only.
            f.LinkAddressAddToolStripMenuItem.PerformClick()
            ' With link addresses off, only the img src gains the host, and the anchor keeps its
            ' relative href unchanged.
            Answer("www.example.org")
            Dim imageOnly = Converted(f, Links)
            Assert.Contains(Image, imageOnly)
            Assert.Contains("<a href=""b.htm"">", imageOnly)
            ' Turning link addresses back on and image addresses off swaps the previous case, so
            ' now only the anchor is rewritten.
            f.LinkAddressAddToolStripMenuItem.PerformClick()
            f.İmageAddressAddToolStripMenuItem.PerformClick()
            Answer("www.example.org")
            Dim linkOnly = Converted(f, Links)
            Assert.Contains("<img src=""a.gif"">", linkOnly)
            Assert.Contains(Link, linkOnly)
        End Using
    End Sub

    <Fact>
    Sub HtmDocLinksRewriteEachAddressInPlace()
        Using f = Start()
            f.HtmDocLinksToolStripMenuItem.PerformClick()
            ' The host and both paths are written straight into the stored options after the
            ' window is open, so the conversion reads them at run time without asking. The
            ' expected results show which path goes where: image addresses get webPath (/p), while
            ' link, anchor, form and script addresses get webPath1 (/q).
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "webHost", "www.example.org")
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "webPath", "/p")
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "webPath1", "/q")
            Dim page = Converted(f, "<html><head><link rel=""stylesheet"" href=""../css/a.css"" type=""text/css""></head><body>" &
                "<img src=""./i/a.gif"" alt=""x""><img src=b.gif alt=""y""><img src=e.gif><img src=""../i/c.gif""><img src=""https://cdn.example/d.gif"">" &
                "<a href=""../x.htm"">x</a><a href=""./y.htm"">y</a><a href=""https://www.example.net/z.htm"">z</a><a href=w.htm title=w>w</a><a href=../v.htm>v</a>" &
                "<form action=""../cgi/f.cgi"" method=""post""></form><script>link('href=\""../news/n.htm\"" target=_top');</script></body></html>")
            ' The expected addresses trace each rule. A leading ./ or ../ is dropped and the path
            ' is inserted, so ../css/a.css becomes host/q/css/a.css. A bare name such as b.gif or
            ' w.htm gets the host with no path. Unquoted values come back quoted. Addresses that
            ' already start with https are kept. The escaped quotes inside the script string are
            ' kept around the rewritten address.
            For Each address In {"href=""http://www.example.org/q/css/a.css"" type", "src=""http://www.example.org/p/i/a.gif"" alt", "src=""http://www.example.org/b.gif"" alt", "src=""http://www.example.org/e.gif"">",
                                 "src=""http://www.example.org/p/i/c.gif"">", "src=""https://cdn.example/d.gif"">", "<a href=""http://www.example.org/q/x.htm"">",
                                 "<a href=""http://www.example.org/q/y.htm"">", "<a href=""https://www.example.net/z.htm"">", "<a href=""http://www.example.org/w.htm"" title", "<a href=""http://www.example.org/q/v.htm"">",
                                 "action=""http://www.example.org/q/cgi/f.cgi"" method", "href=\""http://www.example.org/q/news/n.htm\"" target"}
                Assert.Contains(address, page)
            Next
            ' An empty image path is kept as its marker, which no address carries.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "webPath", "&#None;")
            ' With the image path set to its marker, ../i/c.gif loses its ../ and is joined
            ' straight to the host, giving host/i/c.gif.
            Assert.Contains("<img src=""http://www.example.org/i/c.gif"">", Converted(f, "<html><head></head><body><img src=""../i/c.gif""></body></html>"))
        End Using
    End Sub

    <Fact>
    Sub HtmDocLinksPassOverTagsWithoutAnAddress()
        ' direction 1 selects the Türk Harf direction.
        Using f = Start(direction:=1)
            f.HtmDocLinksToolStripMenuItem.PerformClick()
            ' Only the host is stored here. None of the three tags has a src, href or action, so
            ' each must appear unchanged in the output.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "webHost", "www.example.org")
            For Each tag In {"<img alt=""x"">", "<link rel=""icon"">", "<form method=""post""></form>"}
                Assert.Contains(tag, Converted(f, "<html><head></head><body>" & tag & "</body></html>"))
            Next
            ' A form tag cut off before its ">" is reported.
            Converted(f, "<html><head></head><body><form action=""f.cgi""")
            ' The error message box is answered with its default button, and its text is what Seen
            ' records last.
            Assert.StartsWith("Error: > can not be found!", Seen.Last)
            ' The address of a form ends at its own ">", not at a later "/>".
            Answer("www.example.org")
            ' The leading / of /f.cgi is dropped when the host is joined. The following <p> and
            ' <br/> stay intact, which shows that the rewrite stopped at the form tag's own >.
            Assert.Contains("<form action=""http://www.example.org/f.cgi""><p>metin</p><br/>", Converted(f, "<html><head></head><body><form action=""/f.cgi""><p>metin</p><br/></form></body></html>"))
        End Using
    End Sub

    <Fact>
    Sub HtmDocLinksAskForTheHostWhileTheBrowserHasNoPage()
        Dim folder = NewFolder("nopage")
        ' A single page named page001 sits in a fresh folder for Files Regulations to pick up.
        File.WriteAllText(folder & "/page001.htm", "<html><body><img src=""a.gif""></body></html>")
        Using f = Start()
            ' Htm doc links and htm convert start off, while table page links and title links
            ' start on. Each click flips its item, as the stored-options test in PageLinkTests
            ' shows.
            f.HtmDocLinksToolStripMenuItem.PerformClick()
            f.HtmConvertToolStripMenuItem.PerformClick()
            f.TablePageLinksToolStripMenuItem.PerformClick()
            f.TitleLinksMenuItem.PerformClick()
            ' The browser panel is open, and no page has been loaded in it.
            Answer("", Typed(folder & "/page001.htm"))
            Raise(f.CheckBox1, "OnClick", EventArgs.Empty)
            ' The three answers are the page path, the extension htm and the host. The host is
            ' asked for because the browser panel holds no page.
            Answer(Typed(folder & "/page001.htm"), "htm", "www.example.org")
            f.FilesRegulationsToolStripMenuItem.PerformClick()
        End Using
        ' The rewritten copy is read from the page subfolder of the source folder, and its image
        ' address must carry the host.
        Assert.Contains("<img src=""http://www.example.org/a.gif"">", File.ReadAllText(folder & "/page/page001.htm"))
    End Sub

    <Fact>
    Sub FilesRegulationsWithCharConvertWritesConvertedCopies()
        Dim folder = NewFolder("charconvert")
        ' Only page001 is chosen in the dialog, yet page002 must be converted as well, so the run
        ' covers the numbered pages beside the chosen one.
        File.WriteAllText(folder & "/page001.htm", "<html><body><p>merhaba</p></body></html>")
        File.WriteAllText(folder & "/page002.htm", "<html><body><p>dünya</p></body></html>")
        Using f = Start()
            f.HtmConvertToolStripMenuItem.PerformClick()
            f.TablePageLinksToolStripMenuItem.PerformClick()
            f.TitleLinksMenuItem.PerformClick()
            ' The page path and the extension htm are answered. Any later dialog gets its default
            ' button.
            Answer(Typed(folder & "/page001.htm"), "htm")
            f.FilesRegulationsToolStripMenuItem.PerformClick()
            Assert.EndsWith("JOB ACCOMPLISHED!", f.TextBox1.Text)
        End Using
        ' The letters are converted as in Altogether Conversion, and the markup around them is
        ' kept.
        Assert.Equal("<html><body><p>мeрхаба</p></body></html>", File.ReadAllText(folder & "/page/page001.htm"))
        Assert.Equal("<html><body><p>дюня</p></body></html>", File.ReadAllText(folder & "/page/page002.htm"))
        ' An upper-case extension is an HTML page too.
        folder = NewFolder("charconvertupper")
        File.WriteAllText(folder & "/page001.HTM", "<html><body><p>merhaba</p></body></html>")
        ' Reopen keeps the options stored by the previous window, so htm convert stays on and only
        ' the path is queued.
        Using f = Reopen()
            Answer(Typed(folder & "/page001.HTM"))
            f.FilesRegulationsToolStripMenuItem.PerformClick()
        End Using
        ' The copy keeps the upper-case HTM extension of its source.
        Assert.Equal("<html><body><p>мeрхаба</p></body></html>", File.ReadAllText(folder & "/page/page001.HTM"))
    End Sub
End Class
