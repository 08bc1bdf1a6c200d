''' <summary>Jobs 10, 14 and 15: file_division, Files Regulations RUN's link rules and renaming, the browser options.</summary>
Public Class FileJobTests
    <Fact>
    Sub FileDivisionSplitsATextFileIntoHtmlPages()
        ' Each test works in its own new folder, so the kitap subfolder and pages start out empty.
        Dim folder = NewFolder("division")
        ' Five lines, each ending in a line feed, make a worked case: at two lines per page they
        ' fill pages 001 and 002, and s5 is left alone on page 003.
        File.WriteAllText(folder & "/kitap.txt", "s1" & vbLf & "s2" & vbLf & "s3" & vbLf & "s4" & vbLf & "s5" & vbLf)
        Using f = Start()
            ' The answers are given before the menu click because the job asks for them during the
            ' click; "2" is the line count per page.
            Answer(Typed(folder & "/kitap.txt"), "2", Nothing, Nothing, Nothing, Nothing, "No")
            f.FiledivisionToolStripMenuItem.PerformClick()
        End Using
        ' The pages go into a subfolder named after the source file, numbered from 001 and given
        ' the source name as their title.
        Dim first = File.ReadAllText(folder & "/kitap/kitap001.html")
        Assert.Contains("<TITLE>kitap</TITLE>", first)
        Assert.Contains("s1" & vbLf & "s2" & vbLf & "</BODY>", first)
        Assert.Contains("s3" & vbLf & "s4" & vbLf & "</BODY>", File.ReadAllText(folder & "/kitap/kitap002.html"))
        Assert.Contains("<BODY>" & vbLf & "s5" & vbLf & "</BODY>", File.ReadAllText(folder & "/kitap/kitap003.html"))
        ' Five lines at two per page make exactly three pages, so a fourth must not exist.
        Assert.False(File.Exists(folder & "/kitap/kitap004.html"))
    End Sub

    <Fact>
    Sub FileDivisionSplitsAnRtfFile()
        Dim folder = NewFolder("divisionrtf")
        ' The source has three paragraphs with the first in bold, so at two per piece the first
        ' piece holds bir and iki and the second holds uc.
        File.WriteAllText(folder & "/kitap.rtf", "{\rtf1\ansi {\b bir}\par iki\par uc\par}")
        Using f = Start()
            Answer(Typed(folder & "/kitap.rtf"), "2", Nothing, Nothing, Nothing, Nothing, "No")
            f.FiledivisionToolStripMenuItem.PerformClick()
        End Using
        ' In the HTML form the RTF bold group becomes b tags around bir.
        Assert.Contains("<b>bir" & vbLf & "</b>iki", File.ReadAllText(folder & "/kitap/kitap001.html"))
        Assert.Contains("\b bir", File.ReadAllText(folder & "/kitap/kitap001.rtf"))
        ' The ht.rtf form keeps the RTF bold control word and adds the HTML tag after it.
        Assert.Contains("\b <b>bir", File.ReadAllText(folder & "/kitap/kitap001ht.rtf"))
        ' The last piece, past where the previous selection would have run, is kept too.
        For Each form In {".html", ".rtf", "ht.rtf", ".txt"}
            Assert.Contains("uc", File.ReadAllText(folder & "/kitap/kitap002" & form))
        Next
        ' A line count of 0 marks bold with colour 1 in Degisen.rtf; the colour table stays whole.
        File.WriteAllText(folder & "/kitap.rtf", "{\rtf1\ansi{\colortbl ;\red0\green0\blue255;}\cf1 mavi\cf0  {\b kalin} metin\par}")
        Using f = Start()
            ' With a count of 0 the job takes one answer fewer than with 2.
            Answer(Typed(folder & "/kitap.rtf"), "0", Nothing, Nothing, Nothing, "No")
            f.FiledivisionToolStripMenuItem.PerformClick()
        End Using
        Dim marked = File.ReadAllText(folder & "/kitap/Degisen.rtf")
        Assert.Contains("\red0\green0\blue255;", marked)
        ' The bold word kalin is wrapped in colour 1 and colour 0 switches, each marked with a
        ' caret.
        Assert.Contains("^\cf1 kalin^\cf0", marked)
    End Sub
    ''' <summary>A folder of two pages and a window with only linkRegulations on among the filesRegulations options.</summary>
    Private Function LinkRules(name As String, ByRef f As Form1) As String
        Dim folder = NewFolder(name)
        File.WriteAllText(folder & "/page001.htm", "<html><body><a href=""eski.htm"">bir</a></body></html>")
        File.WriteAllText(folder & "/page002.htm", "<html><body><a href=""eski.htm"">iki</a></body></html>")
        f = Start()
        ' These three clicks turn the other options off and leave only linkRegulations on.
        f.TablePageLinksToolStripMenuItem.PerformClick()
        f.TitleLinksMenuItem.PerformClick()
        f.LinkRegulationsToolStripMenuItem.PerformClick()
        For Each rule In {({"eski.htm", "yeni.htm"}), ({"bir", "one"})}
            ' The href rule is stored under index 0 and the bir rule under index 1, giving
            ' aranan0/sonuç0 and aranan1/sonuç1.
            Dim n = If(rule(0) = "bir", 1, 0)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "aranan" & n, rule(0))
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "sonuç" & n, rule(1))
        Next
        ' The rule count is set to 2 to match the two rule pairs just stored.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "regulationNumber", "2")
        Return folder
    End Function

    <Fact>
    Sub LinkRegulationsApplyTheStoredRules()
        Dim f As Form1 = Nothing
        Dim folder = LinkRules("linkrules", f)
        Using f
            ' The rule count is asked once; No keeps the stored rules.
            Answer(Typed(folder & "/page001.htm"), "htm", "2", "No")
            f.FilesRegulationsToolStripMenuItem.PerformClick()
            Assert.EndsWith("JOB ACCOMPLISHED!", f.TextBox1.Text)
        End Using
        ' On page001 both rules apply, the href and the link text; the results land in a subfolder
        ' named page.
        Assert.Equal("<html><body><a href=""yeni.htm"">one</a></body></html>", File.ReadAllText(folder & "/page/page001.htm"))
        ' On page002 only the href rule matches, because its link text is iki.
        Assert.Equal("<html><body><a href=""yeni.htm"">iki</a></body></html>", File.ReadAllText(folder & "/page/page002.htm"))
        ' The rules used are also listed in the folder's _CorrectionStr.txt, each as a numbered
        ' search line followed by its result line.
        Assert.Contains("1: -eski.htm" & vbCrLf & "   -yeni.htm", File.ReadAllText(folder & "/_CorrectionStr.txt"))
    End Sub

    <Fact>
    Sub LinkRegulationsPanelOkCancelAndDoldur()
        Dim f As Form1 = Nothing
        Dim folder = LinkRules("linkpanel", f)
        Using f
            ' Yes opens the panel with the first rule, and the run stops there.
            Answer(Typed(folder & "/page001.htm"), "htm", "2", "Yes")
            f.FilesRegulationsToolStripMenuItem.PerformClick()
            Assert.True(f.Panel2.Visible)
            Assert.StartsWith("2/1: FILE REGULATIONS:", f.Label2.Text)
            Assert.Equal("eski.htm", f.TextBox3.Text)
            ' OK saves the edited first rule and shows the second.
            f.TextBox4.Text = "yeni2.htm"
            ' Button6 is the panel's OK.
            f.Button6.PerformClick()
            Assert.Equal("bir", f.TextBox3.Text)
            ' Cancel on the last rule keeps the rules saved so far, and runs the files again.
            Answer("OK", "OK", "OK", "Cancel")
            f.Button7.PerformClick()
            ' Cancelling after only the first rule was saved lowers the stored count to match the
            ' saved rules.
            Assert.Contains("Regulation Number changed from 2 to 1", Seen)
            Assert.Equal("yeni2.htm", My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "sonuç0", ""))
            ' A run with the two rules writes them to the folder's _CorrectionStr.txt ...
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "regulationNumber", "2")
            Answer(Typed(folder & "/page001.htm"), "htm", "2", "No")
            f.FilesRegulationsToolStripMenuItem.PerformClick()
            Assert.Equal("<html><body><a href=""yeni2.htm"">one</a></body></html>", File.ReadAllText(folder & "/page/page001.htm"))
            ' ... which doldur, on the panel of the next run, reads back.
            Answer(Typed(folder & "/page001.htm"), "htm", "2", "Yes")
            f.FilesRegulationsToolStripMenuItem.PerformClick()
            ' Clearing aranan0 in the registry makes the next assertion show that Button10 reads
            ' the rule from the folder's file, not from the registry.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "aranan0", "")
            f.Button10.PerformClick()
            Assert.Equal("eski.htm", f.TextBox3.Text)
            Assert.Equal("yeni2.htm", f.TextBox4.Text)
            ' The panel again shows the first of the two rules.
            Assert.StartsWith("2/1: FILE REGULATIONS:", f.Label2.Text)
            ' Cancel on the first rule goes on to the second without saving; OK then saves it.
            f.Button7.PerformClick()
            Assert.Equal("bir", f.TextBox3.Text)
            f.TextBox4.Text = "bir!"
            ' These answers are queued before OK because the save on the last rule asks for them.
            Answer("OK", "OK", "Cancel")
            f.Button6.PerformClick()
            Assert.Equal("bir!", My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "sonuç1", ""))
        End Using
    End Sub

    <Fact>
    Sub RenameFilesRenamesEachFile()
        Dim folder = NewFolder("rename")
        File.WriteAllText(folder & "/page001.htm", "bir")
        File.WriteAllText(folder & "/page002.htm", "iki")
        Using f = Start()
            f.TablePageLinksToolStripMenuItem.PerformClick()
            f.TitleLinksMenuItem.PerformClick()
            f.RenameFilesToolStripMenuItem.PerformClick()
            Answer(Typed(folder & "/page001.htm"), "htm", "page", "sayfa")
            ' Both files share the prefix page, so each one is renamed by swapping that prefix for
            ' sayfa and keeping its number.
            f.FilesRegulationsToolStripMenuItem.PerformClick()
        End Using
        ' The file names are sorted because Directory.GetFiles does not promise any order.
        Assert.Equal({"sayfa001.htm", "sayfa002.htm"}, Directory.GetFiles(folder, "*.htm").Select(Function(p) Path.GetFileName(p)).OrderBy(Function(p) p))
    End Sub

    <Fact>
    Sub LinkRegulationsWithOneRuleAndAConstantRulesFile()
        Dim f As Form1 = Nothing
        Dim folder = LinkRules("onerule", f)
        Using f
            ' With a count of 1 the job reads the unnumbered keys aranan and sonuç instead of the
            ' indexed ones.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "regulationNumber", "1")
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "aranan", "eski.htm")
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "sonuç", "yeni.htm")
            ' A short line in the constant rules file is read as part of its rule.
            File.WriteAllText(Application.StartupPath & "/_CorrectionSabit.txt", "1: -eski.htm" & vbCr & "ab" & vbCr & "   -yeni.htm")
            ' The single unnumbered rule is offered for each file and kept.
            Answer(Typed(folder & "/page001.htm"), "htm")
            ' The constant rules file beside the program is deleted in Finally, so it cannot leak
            ' into other tests even when the click throws.
            Try
                f.FilesRegulationsToolStripMenuItem.PerformClick()
            Finally
                File.Delete(Application.StartupPath & "/_CorrectionSabit.txt")
            End Try
            Assert.EndsWith("JOB ACCOMPLISHED!", f.TextBox1.Text)
        End Using
        ' Only the href rule is stored here, so the link text bir stays unchanged.
        Assert.Equal("<html><body><a href=""yeni.htm"">bir</a></body></html>", File.ReadAllText(folder & "/page/page001.htm"))
    End Sub

    <Fact>
    Sub DoldurReadsTheRulesBesideTheProgramForAPathWithoutBackslashes()
        ' The rules file is written beside the program, and its first rule has an empty search
        ' text with boş as its result.
        File.WriteAllText(Application.StartupPath & "/_CorrectionStr.txt", "Previous Saved HTML Document Regulations:" & vbCrLf &
                          "1: -" & vbCrLf & "   -boş" & vbCrLf & "2: -eski.htm" & vbCrLf & "   -yeni.htm")
        Dim folder = NewFolder("doldur")
        File.WriteAllText(folder & "/a.htm", "<a href=""eski.htm"">x</a>")
        Using f = Start()
            Answer("No", folder & "/a.htm")
            f.LinkDüzeltmeToolStripMenuItem.PerformClick()
            ' A rule with an empty search text is read too.
            f.Button10.PerformClick()
            ' "2/1" means two rules were read from the file and the first of them is shown.
            Assert.StartsWith("2/1: FILE REGULATIONS:", f.Label2.Text)
            Assert.Equal("boş", f.TextBox4.Text)
            ' The second rule's result is copied into the registry under index 1.
            Assert.Equal("yeni.htm", My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "sonuç1", ""))
        End Using
        File.Delete(Application.StartupPath & "/_CorrectionStr.txt")
    End Sub

    <Fact>
    Sub WebSitesPresetsSetTheOptions()
        Using f = Start(direction:=1)
            f.WebSiteToolStripComboBox.Text = "Kamatur"
            ' Choosing the Kamatur preset sets these radio buttons and menu options together and
            ' stores the site address.
            Assert.True(f.RadioButton2.Checked And f.RadioButton6.Checked)
            Assert.True(f.HtmDocLinksToolStripMenuItem.Checked And f.İmageAddressAddToolStripMenuItem.Checked And f.LinkAddressAddToolStripMenuItem.Checked)
            Assert.False(f.HtmLongPageToolStripMenuItem.Checked Or f.YoyudjToolStripMenuItem.Checked Or f.ngMenuItems.Checked)
            Assert.Equal("http://www.kamatur.org", My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "webAdresi", ""))
            f.WebSiteToolStripComboBox.Text = "Wikipedia"
            Assert.True(f.RadioButton1.Checked)
        End Using
        ' Reopening shows that the Wikipedia preset's options were kept from the earlier window.
        Using f = Reopen()
            Assert.True(f.RadioButton1.Checked And f.HtmDocLinksToolStripMenuItem.Checked)
        End Using
    End Sub

    <Fact>
    Sub HtmlCheckboxOpensTheBrowserPanel()
        Dim folder = NewFolder("browser")
        File.WriteAllText(folder & "/a.htm", "<html><body>merhaba</body></html>")
        Using f = Start()
            ' An empty address opens the file picker, for a page on this computer.
            Answer("", Typed(folder & "/a.htm"))
            Raise(f.CheckBox1, "OnClick", EventArgs.Empty)
            Assert.True(f.TableLayoutPanel1.Visible)
            Assert.Equal("MINIMIZE TO NORMAL", f.outButton.Text)
            Assert.Equal("http://" & Typed(folder & "/a.htm"), f.TextBox5.Text)
            Assert.Equal(Typed(folder & "/a.htm"), My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "webAdresi", ""))
            ' A second click on the checkbox hides the browser panel again.
            Raise(f.CheckBox1, "OnClick", EventArgs.Empty)
            Assert.False(f.TableLayoutPanel1.Visible)
        End Using
    End Sub
End Class
