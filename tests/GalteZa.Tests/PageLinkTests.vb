''' <summary>Jobs 15 and 16: Files Regulations RUN's page links, and title_links DO.</summary>
Public Class PageLinkTests
    ''' <summary>Two pages with a bold heading each; the title place finder is set to bold.</summary>
    Private Function Pages(name As String) As String
        Dim folder = NewFolder(name)
        For Each n In {"001", "002"}
            ' Each page has a bold heading numbered like the page and a body paragraph, so a bold
            ' finder marks exactly one heading per page.
            File.WriteAllText(folder & "/page" & n & ".htm", "<html><head><title>Sayfa</title></head><body><p><b>Başlık " & n & "</b></p><p>metin</p></body></html>")
        Next
        Return folder
    End Function

    <Fact>
    Sub FilesRegulationsWritesTheLinkedPages()
        Dim folder = Pages("pagelinks")
        Using f = Start()
            ' The title place finder is stored directly as <b>, so the run uses it without asking
            ' for one.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "işaretyerbulucu", "<b>")
            ' The page path and then 1 answer the first two dialogs. Any later dialog gets its
            ' default button.
            Answer(Typed(folder & "/page001.htm"), "1")
            f.FilesRegulationsToolStripMenuItem.PerformClick()
            Assert.EndsWith("JOB ACCOMPLISHED!", f.TextBox1.Text)
        End Using
        ' The run must write the frame files next to the converted pages in the page subfolder.
        For Each name In {"linklerTop.html", "linkler.html", "index.html", "mainFrame.html"}
            Assert.True(File.Exists(folder & "/page/" & name), name)
        Next
        ' The frame page's title is checked without regard to case.
        Assert.Contains("<title>page</title>", File.ReadAllText(folder & "/page/mainFrame.html"), StringComparison.OrdinalIgnoreCase)
        Assert.Contains("""page002.htm""", File.ReadAllText(folder & "/page/linklerTop.html"))
        Dim first = File.ReadAllText(folder & "/page/page001.htm")
        Dim second = File.ReadAllText(folder & "/page/page002.htm")
        ' Each page sits inside the table, with a link to the next or the previous page.
        Assert.Matches("(?s)<TABLE.*<p>metin</p>.*</TABLE>", first)
        Assert.Contains("<a href=""page002.htm"">002</a>", first)
        Assert.DoesNotContain("page000", first)
        Assert.Contains("<a href=""page001.htm"">001</a>", second)
        Assert.DoesNotContain("page003", second)
        ' The heading found by the title place finder links to the contents entry.
        Assert.Contains("yerimleci0", first)
    End Sub

    <Fact>
    Sub FilesRegulationsTwoColumnListsThePagesHeadingsInLinkler()
        Dim folder = Pages("twocolumn")
        ' The table file in the start folder is removed, so no copy from an earlier run is
        ' present.
        File.Delete(Application.StartupPath & "/Hypertml_Table1.txt")
        Using f = Start()
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "işaretyerbulucu", "<b>")
            ' The two-column layout is chosen by setting the combo box text, just as a user would
            ' pick it.
            f.TableColumsToolStripComboBox.Text = "2 Column (Titles and Body)"
            Answer(Typed(folder & "/page001.htm"), "1")
            f.FilesRegulationsToolStripMenuItem.PerformClick()
        End Using
        Dim linkler = File.ReadAllText(folder & "/page/linkler.html")
        For Each n In {"001", "002"}
            ' Each page's contents entry shows its number followed by a colon and &nbsp;, and
            ' targets the main frame at the page's first heading anchor, yerimleci0.
            Assert.Contains(">" & n & ":&nbsp;</a>", linkler)
            Assert.Contains("target=mainFrame href=""page" & n & ".htm#yerimleci0""", linkler)
        Next
        ' No template placeholder or marker is left.
        For Each name In {"linkler.html", "page001.htm", "page002.htm"}
            ' The pattern matches any & not followed by nbsp;, so a leftover &#None; or a
            ' placeholder starting with & fails the check, while &nbsp; passes.
            Assert.DoesNotMatch("&(?!nbsp;)", File.ReadAllText(folder & "/page/" & name))
        Next
    End Sub

    <Fact>
    Sub RenameFilesWithTablePageLinksStillFillsLinkler()
        Dim folder = Pages("renamelinks")
        File.Delete(Application.StartupPath & "/Hypertml_Table1.txt")
        Using f = Start()
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "işaretyerbulucu", "<b>")
            f.TableColumsToolStripComboBox.Text = "2 Column (Titles and Body)"
            f.RenameFilesToolStripMenuItem.PerformClick()
            ' After the path and 1, six dialogs take their default buttons, and then page and
            ' sayfa are the rename's search and replacement text.
            Answer(Typed(folder & "/page001.htm"), "1", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "page", "sayfa")
            f.FilesRegulationsToolStripMenuItem.PerformClick()
        End Using
        ' The source file page002.htm is renamed in place to sayfa002.htm.
        Assert.True(File.Exists(folder & "/sayfa002.htm"))
        ' The contents still point to page002.htm, the name the page keeps in the page subfolder.
        Assert.Contains("target=mainFrame href=""page002.htm#yerimleci0""", File.ReadAllText(folder & "/page/linkler.html"))
    End Sub

    <Fact>
    Sub TitleLinksDoSavesThePageWithItsTitleLinks()
        Dim folder = Pages("titlelinks")
        Using f = Start()
            ' The finder typed into the input box must be stored under the same key that the other
            ' tests set directly.
            Answer("<b>")
            f.titlePlaceFinderToolStripMenuItem.PerformClick()
            Assert.Equal("<b>", My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "işaretyerbulucu", ""))
            Answer(Typed(folder & "/page001.htm"))
            ' Title links DO reports APPLICATION ACCOMPLISHED! in the upper box.
            f.TitleLinksToolStripMenuItem.PerformClick()
            Assert.Equal("APPLICATION ACCOMPLISHED!", f.TextBox1.Text)
            ' The finder just set is used; it is not asked for again.
            Assert.Single(Seen, "link place sign: Title link place finder?")
        End Using
        Dim page = File.ReadAllText(folder & "/page/page001.htm")
        ' The first heading becomes the first option of the page's title list and points to anchor
        ' yerimleci0. A başa anchor is also added as a target at the top.
        Assert.Contains("<option value=""#yerimleci0"">", page)
        Assert.Contains("<a name=""başa""></a>", page)
    End Sub

    <Fact>
    Sub TitleLinksDoMarksHeadingsWithTheDefaultFinder()
        Dim folder = NewFolder("stylefinder")
        ' No finder is stored, since Start clears the options, and the heading is bold only
        ' through a style attribute.
        File.WriteAllText(folder & "/page001.htm", "<html><head><title>Sayfa</title></head><body><p><span style=""font-weight:bold;"">Başlık 001</span></p><p>metin</p></body></html>")
        Using f = Start()
            ' Table page links starts on, so this click turns it off.
            f.TablePageLinksToolStripMenuItem.PerformClick()
            Answer(Typed(folder & "/page001.htm"))
            f.TitleLinksToolStripMenuItem.PerformClick()
        End Using
        ' The option text is the heading's text without the span around it.
        Assert.Contains("<option value=""#yerimleci0"">Başlık 001</option>", File.ReadAllText(folder & "/page/page001.htm"))
    End Sub

    <Fact>
    Sub TitleLinksDoKeepsAHeadingRefusedInReview()
        Dim folder = NewFolder("review")
        File.WriteAllText(folder & "/page001.htm", "<html><head><title>Sayfa</title></head><body><p><b>Başlık 001</b></p><p><b>Başlık 002</b></p></body></html>")
        Using f = Start()
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "işaretyerbulucu", "<b>")
            ' Table page links goes off, and title deselect, which starts off, goes on so that the
            ' run reviews each heading.
            f.TablePageLinksToolStripMenuItem.PerformClick()
            f.TitleDeselectToolStripMenuItem.PerformClick()
            ' The review marks the first heading weakly (No) and the second fully (Yes).
            Answer(Typed(folder & "/page001.htm"), Nothing, Nothing, "No", "Yes")
            f.TitleLinksToolStripMenuItem.PerformClick()
            ' Review is turned off again, and the second run is made on the first run's output, so
            ' its result lands in page/page.
            f.TitleDeselectToolStripMenuItem.PerformClick()
            Answer(Typed(folder & "/page/page001.htm"))
            f.TitleLinksToolStripMenuItem.PerformClick()
        End Using
        Dim page = File.ReadAllText(folder & "/page/page/page001.htm")
        ' Only the heading accepted fully in review becomes option yerimleci0, and the weakly
        ' marked one gets no option.
        Assert.Contains("<option value=""#yerimleci0"">Başlık 002</option>", page)
        Assert.DoesNotContain("Başlık 001</option>", page)
    End Sub

    <Fact>
    Sub TitleLinksDoLeavesThePageWhileTheLinkRulesAreEdited()
        Dim folder = Pages("titlerules")
        Dim original = File.ReadAllText(folder & "/page001.htm")
        Using f = Start()
            ' Link regulations and messages are each clicked once, and regulationNumber is then
            ' stored as 2 directly.
            f.LinkRegulationsToolStripMenuItem.PerformClick()
            f.MessagesMenu.PerformClick()
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "regulationNumber", "2")
            ' Yes to renewing the rules opens the panel for them.
            Answer(Typed(folder & "/page001.htm"), "2", "Yes")
            f.TitleLinksToolStripMenuItem.PerformClick()
            ' The panel shows the rules, with a label starting 2/1: FILE REGULATIONS:.
            Assert.True(f.Panel2.Visible)
            Assert.StartsWith("2/1: FILE REGULATIONS:", f.Label2.Text)
        End Using
        ' The source is untouched and no output page is written while the rules are edited.
        Assert.Equal(original, File.ReadAllText(folder & "/page001.htm"))
        Assert.False(File.Exists(folder & "/page/page001.htm"))
    End Sub

    <Fact>
    Sub TitleLinksDoOnAPageWithoutANumber()
        Dim folder = NewFolder("nonumber")
        File.WriteAllText(folder & "/ab.htm", "<html><head><title>Sayfa</title></head><body><p><b>Başlık</b></p></body></html>")
        Using f = Start()
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "işaretyerbulucu", "<b>")
            ' The file name holds no page number, so the program asks for one, and the default
            ' button accepts it.
            Answer(Typed(folder & "/ab.htm"))
            f.TitleLinksToolStripMenuItem.PerformClick()
            Assert.Contains(Seen, Function(m) m.StartsWith("Page number of "))
            Assert.Equal("APPLICATION ACCOMPLISHED!", f.TextBox1.Text)
        End Using
        ' The page gets the table as page 001, and its title links; it is saved in its own folder.
        Dim page = File.ReadAllText(folder & "/ab.htm")
        Assert.Matches("(?s)<TABLE.*>001<.*yerimleci0", page)
    End Sub

    <Fact>
    Sub FilesRegulationsAndTitleLinksOptionsAreStoredAndRestored()
        Using f = Start()
            ' Each item is clicked once from its starting state, so the four that start off end up
            ' on and the two that start on end up off.
            For Each item In {f.TotopToolStripMenuItem, f.TitleDeselectToolStripMenuItem, f.TablePageLinksToolStripMenuItem, f.TitleLinksMenuItem, f.LinkRegulationsToolStripMenuItem, f.HtmConvertToolStripMenuItem}
                item.PerformClick()
            Next
        End Using
        Using f = Reopen()
            Assert.True(f.TotopToolStripMenuItem.Checked And f.TitleDeselectToolStripMenuItem.Checked And f.LinkRegulationsToolStripMenuItem.Checked And f.HtmConvertToolStripMenuItem.Checked)
            Assert.False(f.TablePageLinksToolStripMenuItem.Checked Or f.TitleLinksMenuItem.Checked)
        End Using
    End Sub
End Class
