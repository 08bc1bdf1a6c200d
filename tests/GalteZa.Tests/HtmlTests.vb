''' <summary>Job 9: HTML documents converted through Altogether Conversion and Files Regulations RUN.</summary>
Public Class HtmlTests
    Const Page As String = "<html><head><title>Merhaba</title></head><body><p class=""Ya"">merhaba <b>dünya</b> &nbsp; <ru>merhaba</ru></p><script>var ya=1;</script></body></html>"

    <Fact>
    Sub AltogetherConversionConvertsOnlyTheTextOfAPage()
        Using f = Start()
            Assert.Equal("<html><head><title>Мeрхаба</title></head><body><p class=""Ya"">мeрхаба <b>дюня</b> &nbsp; <ru>merhaba</ru></p><script>var ya=1;</script></body></html>", Converted(f, Page))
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
            f.HtmDocLinksToolStripMenuItem.PerformClick()
            Assert.True(f.İmageAddressAddToolStripMenuItem.Checked And f.LinkAddressAddToolStripMenuItem.Checked)
            Answer("www.example.org")
            Dim both = Converted(f, Links)
            Assert.Contains(Image, both)
            Assert.Contains(Link, both)
            Assert.Contains("host address", Seen.Last, StringComparison.OrdinalIgnoreCase)
            ' Each item adds the host to its own addresses only.
            f.LinkAddressAddToolStripMenuItem.PerformClick()
            Answer("www.example.org")
            Dim imageOnly = Converted(f, Links)
            Assert.Contains(Image, imageOnly)
            Assert.Contains("<a href=""b.htm"">", imageOnly)
            f.LinkAddressAddToolStripMenuItem.PerformClick()
            f.İmageAddressAddToolStripMenuItem.PerformClick()
            Answer("www.example.org")
            Dim linkOnly = Converted(f, Links)
            Assert.Contains("<img src=""a.gif"">", linkOnly)
            Assert.Contains(Link, linkOnly)
        End Using
    End Sub

    <Fact>
    Sub FilesRegulationsWithCharConvertWritesConvertedCopies()
        Dim folder = NewFolder("charconvert")
        File.WriteAllText(folder & "/page001.htm", "<html><body><p>merhaba</p></body></html>")
        File.WriteAllText(folder & "/page002.htm", "<html><body><p>dünya</p></body></html>")
        Using f = Start()
            f.HtmConvertToolStripMenuItem.PerformClick()
            f.TablePageLinksToolStripMenuItem.PerformClick()
            f.TitleLinksMenuItem.PerformClick()
            Answer(Typed(folder & "/page001.htm"), "htm")
            f.FilesRegulationsToolStripMenuItem.PerformClick()
            Assert.EndsWith("JOB ACCOMPLISHED!", f.TextBox1.Text)
        End Using
        Assert.Equal("<html><body><p>мeрхаба</p></body></html>", File.ReadAllText(folder & "/page/page001.htm"))
        Assert.Equal("<html><body><p>дюня</p></body></html>", File.ReadAllText(folder & "/page/page002.htm"))
    End Sub
End Class
