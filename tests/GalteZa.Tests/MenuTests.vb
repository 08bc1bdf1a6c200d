''' <summary>Job 8: the Controls menu's letter rules and options.</summary>
Public Class MenuTests
    <Fact>
    Sub YoItemTogglesTheYoRule()
        Using f = Start()
            ' By default yo becomes the single letter ё. After the Yo item is clicked, y and o are
            ' converted one by one, giving йо.
            Assert.Equal("ё", Converted(f, "yo"))
            f.YoyudjToolStripMenuItem.PerformClick()
            Assert.Equal("йо", Converted(f, "yo"))
        End Using
    End Sub

    <Fact>
    Sub YaRuleInTheRusDirection()
        Using f = Start()
            ' The Ya item works the same way in the Rus direction: я by default, and йа once it is
            ' clicked.
            Assert.Equal("я", Converted(f, "ya"))
            f.YaToolStripMenuItem.PerformClick()
            Assert.Equal("йа", Converted(f, "ya"))
        End Using
    End Sub

    <Fact>
    Sub NgAndMiyekiznakRulesInTheTurkDirection()
        Using f = Start(direction:=1)
            ' In the Türk direction, нг becomes ñ and the soft sign after м is dropped. With both
            ' items clicked, нг gives ng and ь is kept.
            Assert.Equal("ñ m", Converted(f, "нг мь"))
            f.ngMenuItems.PerformClick()
            f.MiyekiznakToolStripMenuItem.PerformClick()
            Assert.Equal("ng mь", Converted(f, "нг мь"))
        End Using
    End Sub

    <Fact>
    Sub HtmOptionsAreStoredAndRestored()
        Using f = Start()
            ' Closing the window through Using and then calling Reopen shows that both checked
            ' states survive through the stored options.
            f.HtmLongPageToolStripMenuItem.PerformClick()
            f.HtmDocLinksToolStripMenuItem.PerformClick()
        End Using
        Using f = Reopen()
            Assert.True(f.HtmLongPageToolStripMenuItem.Checked)
            Assert.True(f.HtmDocLinksToolStripMenuItem.Checked)
            Assert.True(f.İmageAddressAddToolStripMenuItem.Checked And f.LinkAddressAddToolStripMenuItem.Checked)
            ' htm doc links stays on while either item is, and goes off with the second.
            f.İmageAddressAddToolStripMenuItem.PerformClick()
            Assert.True(f.HtmDocLinksToolStripMenuItem.Checked)
            f.LinkAddressAddToolStripMenuItem.PerformClick()
            Assert.False(f.HtmDocLinksToolStripMenuItem.Checked)
        End Using
        Using f = Reopen()
            ' After the last item is cleared and the window reopened, both stay off, so the
            ' unchecked state is stored too.
            Assert.False(f.HtmDocLinksToolStripMenuItem.Checked Or f.İmageAddressAddToolStripMenuItem.Checked)
        End Using
    End Sub

    <Fact>
    Sub HtmLinkAddBulmaWritesTheLinkReport()
        ' The report is removed first, so the final assertion can only see what this run wrote.
        File.Delete(Application.StartupPath & "/linkUygunluk.txt")
        Using f = Start()
            f.HtmDocLinksToolStripMenuItem.PerformClick()
            ' Button1 is clicked directly rather than through Converted. The leading / of /b.gif
            ' is dropped when the host is joined in the report.
            f.HtmLinkAddBulmaToolStripMenuItem.PerformClick()
            f.TextBox2.Text = "<html><head></head><body><img src=""/b.gif""></body></html>"
            Answer("www.example.org")
            f.Button1.PerformClick()
        End Using
        Assert.Contains("src=""http://www.example.org/b.gif""", File.ReadAllText(Application.StartupPath & "/linkUygunluk.txt"))
    End Sub
End Class
