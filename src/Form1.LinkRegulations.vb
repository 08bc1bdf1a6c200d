' Post-processes HTML pages chosen by the user. Stored find-and-replace rules are applied first,
' then page links and title links are added, and the result is saved into a folder named after the
' page series. The rules live under HKEY_CURRENT_USER\GalteZaKey as a count plus numbered
' aranan/sonuç pairs. linkRegulations either applies them, or opens Panel2 to edit them and
' returns a sentinel that stops the menu handler. While the panel is open, Label2's text carries
' the progress as "total/current: FILE REGULATIONS: ...", which Button7_Click parses to step on or
' finish. linklerFrame builds a page-link table and a drop-down list from text templates.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the chosen file as UTF-8 and passes it through up to three stages in order: link
    ''' regulations (optional, and it may overwrite the source file), TablePageLinks (optional) and
    ''' başlıkLinkler. The final text is written only to the save path the user confirms.
    ''' </summary>
    Private Sub TitleLinksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TitleLinksToolStripMenuItem.Click
        Dim sonuç, dosyaDIYOL As String
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
        sonuç = My.Computer.FileSystem.ReadAllText(OpenFileDialog1.FileName, System.Text.Encoding.UTF8)
        Application.DoEvents()
        If LinkRegulationsToolStripMenuItem.Checked Then
            dosyaDIYOL = OpenFileDialog1.FileName
            ' Mid is 1-based while LastIndexOf is 0-based, so this slice keeps the backslash.
            ' "C:\a\page001.htm" gives "\page001.htm", and the next line drops the last three
            ' characters, so the title passed on is "\page001.".
            dosyaDIYOL = Mid(dosyaDIYOL, dosyaDIYOL.LastIndexOf("\") + 1)
            dosyaDIYOL = Trim(Mid(dosyaDIYOL, 1, dosyaDIYOL.Length - 3))
            sonuç = linkRegulations(sonuç, Trim(dosyaDIYOL))
            ' The rules are being edited on the panel: the file is left as it is.
            If sonuç = "&#Norralin;" Then Exit Sub
            dosyaDIYOL = MsgBox("Link regulated file to be replaced with the previous?", MsgBoxStyle.OkCancel)
            ' On OK the original file holds only the link-regulated text, before page links and
            ' title links are added.
            If dosyaDIYOL = MsgBoxResult.Ok Then
                My.Computer.FileSystem.WriteAllText(OpenFileDialog1.FileName, sonuç, False)
            Else
                MsgBox("Original file not Changed!")
            End If
        End If
        If TablePageLinksToolStripMenuItem.Checked Then
            sonuç = TablePageLinks(OpenFileDialog1.FileName & vbNewLine & sonuç, "")
        End If
        ' LastIndexOf + 2 skips the backslash, so only the bare file name, such as "page001.htm",
        ' is passed.
        sonuç = başlıkLinkler(sonuç, Mid(OpenFileDialog1.FileName, OpenFileDialog1.FileName.LastIndexOf("\") + 2))
        TextBox1.Text = "APPLICATION ACCOMPLISHED!"
        ' For "C:\a\page001.htm" these steps give "C:\a\page001", then "\page001", then "\page"
        ' (the last three characters dropped), and finally the folder "C:\a\page".
        dosyaDIYOL = Mid(OpenFileDialog1.FileName, 1, OpenFileDialog1.FileName.LastIndexOf("."))
        dosyaDIYOL = Mid(dosyaDIYOL, dosyaDIYOL.LastIndexOf("\") + 1)
        dosyaDIYOL = Mid(dosyaDIYOL, 1, dosyaDIYOL.Length - 3)
        dosyaDIYOL = Mid(OpenFileDialog1.FileName, 1, OpenFileDialog1.FileName.LastIndexOf("\")) & dosyaDIYOL
        If Not My.Computer.FileSystem.DirectoryExists(dosyaDIYOL) Then
            My.Computer.FileSystem.CreateDirectory(dosyaDIYOL)
        End If
        ' The default save path is the folder plus the original name, "C:\a\page\page001.htm", so
        ' the source file is overwritten only if the user types its own path.
        dosyaDIYOL = dosyaDIYOL & Mid(OpenFileDialog1.FileName, OpenFileDialog1.FileName.LastIndexOf("\") + 1)

        dosyaDIYOL = InputBox("Save file name!", "File Name", dosyaDIYOL)
        ' A cancelled or empty answer discards the result, even though TextBox1 already reports
        ' success.
        If dosyaDIYOL = "" Then Exit Sub
        My.Computer.FileSystem.WriteAllText(dosyaDIYOL, sonuç, False)
    End Sub

    ''' <summary>
    ''' Cancel button of the rule-editing panel. Label2 must read "total/current: FILE REGULATIONS:
    ''' ...?saved", for example "5/3: FILE REGULATIONS: Save number?2". Total and current are
    ''' converted to Integer implicitly, so any other text before the colon throws.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If InStr(Label2.Text, "FILE REGULATIONS: ") = 0 Then
            ' Without the marker, no editing round is under way, and the panel is only closed.
            Panel2.Visible = False
            Exit Sub
        End If
        Dim cvp As String = Label2.Text
        Dim sonuç, totalRegulationNumber, currentNumber As Integer
        totalRegulationNumber = Mid(cvp, 1, InStr(cvp, "/", vbTextCompare) - 1)
        currentNumber = Mid(cvp, InStr(cvp, "/", vbTextCompare) + 1, InStr(cvp, ":") - (InStr(cvp, "/", vbTextCompare) + 1))
        ' The number after "?" is carried forward unchanged. On the first entry there is none yet,
        ' so 1 is used.
        If currentNumber = 1 Then sonuç = 1 Else sonuç = Val(Mid(cvp, InStr(cvp, "?", vbTextCompare) + 1))
        ' Example: "5/3:...?2" loads registry entry 3 (the names are 0-based, so this is the
        ' fourth rule) and relabels the panel "5/4:...?2".
        If currentNumber < totalRegulationNumber Then
            MsgBox("Cancelled! So this enter not saved!")
            TextBox3.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "aranan" & currentNumber, "")
            TextBox4.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "sonuç" & currentNumber, "")
            Label2.Text = totalRegulationNumber & "/" & (currentNumber + 1) & ": FILE REGULATIONS: Save number?" & sonuç
        Else
            MsgBox("Cancelled! So this enter not saved!")
            Label2.Text = "CONTINUE FILE REGULATIONS"
            ' The stored count becomes the carried number minus one; for example "5/5:...?2"
            ' stores 1. The regulation run is then restarted through the menu item. A carried 1
            ' stores 0, and linkRegulations then returns text unchanged.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "regulationNumber", sonuç - 1)
            MsgBox("Regulation Number changed from " & totalRegulationNumber & " to " & (sonuç - 1))
            Panel2.Visible = False
            FilesRegulationsToolStripMenuItem.PerformClick()
            Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' Returns astring after applying the find/replace rules kept in the registry, or returns the
    ''' sentinel "&amp;#Norralin;" when the user chooses to edit the rules on Panel2. With a count
    ''' above 1, the pairs aranan0/sonuç0 onward are applied in index order, so each rule sees the
    ''' output of the earlier ones. A count of exactly 1 uses one unnumbered pair that is asked for
    ''' interactively, and a count of 0 or less returns the text unchanged.
    ''' </summary>
    Private Function linkRegulations(ByVal astring As String, ByVal title As String)
        Dim regulationKey(0), regulationTo(0), LineStr, Line, ack As String
        Dim LineNum, lineFlg, regulationIndex As Integer
        Dim regulationNumber As Integer
        ' regulationNumber is a fresh local that starts at 0, so this block runs on every call and
        ' the count is re-read from the registry each time.
        If regulationNumber = 0 Then
            ' If HKEY_CURRENT_USER\GalteZaKey does not exist yet, GetValue returns Nothing instead
            ' of the "1" default, so "1" is put in its place.
            regulationNumber = If(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "regulationNumber", "1"), "1")
            If regulationNumber = 1 Then
                ' _CorrectionSabit.txt uses the same layout that is written to _CorrectionStr.txt
                ' below. "N: -key" starts an entry, "   -replacement" gives its replacement, and
                ' further lines continue whichever part came last.
                If My.Computer.FileSystem.FileExists(Application.StartupPath & "\_CorrectionSabit.txt") Then
                    LineStr = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\_CorrectionSabit.txt")
                    LineNum = -1
                    lineFlg = 0
                    ' Splitting on CR alone leaves the LF at the start of every line after the
                    ' first. A lone LF (length 1) is skipped, and the 6- and 5-character windows
                    ' leave room for that LF ahead of "12: -" or "   -".
                    For Each line In LineStr.Split(ControlChars.Cr)
                        If line.Length > 1 Then
                            If Mid(line, 1, 6).Contains(": -") Then
                                LineNum += 1
                                ReDim Preserve regulationKey(LineNum)
                                regulationKey(LineNum) = line.Substring(line.IndexOf(": -") + 3)
                                lineFlg = 3
                            ElseIf Mid(line, 1, 5).Contains("   -") Then
                                ' The replacement belongs to the entry opened by the last key
                                ' line, and regulationTo grows to that index.
                                ReDim Preserve regulationTo(LineNum)
                                regulationTo(LineNum) = line.Substring(line.IndexOf("   -") + 4)
                                lineFlg = 4
                            ElseIf lineFlg = 3 Then
                                ' Continuation lines are added only after a non-empty first line,
                                ' so text after an empty "N: -" or "   -" line is dropped.
                                If regulationKey(LineNum).Length > 0 Then
                                    regulationKey(LineNum) += vbNewLine & line
                                End If
                            ElseIf lineFlg = 4 Then
                                If regulationTo(LineNum).Length > 0 Then
                                    regulationTo(LineNum) += vbNewLine & line
                                End If
                            End If
                        End If
                    Next
                End If
            End If
            If MessagesMenu.Checked Then
                LineStr = InputBox("Htm regulations number?", "Regulation Numbers", regulationNumber)
                If LineStr = "" Then
                    MsgBox("Since number not given, then number put as '1'")
                    LineStr = "1"
                End If
                If My.Computer.FileSystem.FileExists(Application.StartupPath & "\_linkDüzeltme.txt") Then
                    TextBox2.Text = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\_linkDüzeltme.txt") & vbNewLine & vbNewLine & astring
                End If
                ' A non-numeric answer counts as 0.
                regulationNumber = Int(Val(LineStr))
            End If
            ' The count is written back before it is used, including a 0 that comes from a
            ' non-numeric answer.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "regulationNumber", regulationNumber)
        End If
        If regulationNumber > 1 Then
            ' Both arrays get exactly regulationNumber slots, indices 0 to regulationNumber - 1,
            ' matching the registry names aranan0 to aranan(n-1).
            ReDim Preserve regulationKey(regulationNumber - 1)
            ReDim Preserve regulationTo(regulationNumber - 1)
            If MessagesMenu.Checked Then
                LineStr = "Previous Saved HTML Document Regulations:"
                For regulationIndex = 0 To regulationNumber - 1
                    Try
                        regulationKey(regulationIndex) = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "aranan" & regulationIndex, "")
                        regulationTo(regulationIndex) = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "sonuç" & regulationIndex, "")
                        ' In a rule holding <TITLE>, the text between <TITLE> and </TITLE> is
                        ' replaced with this file's title, in both key and replacement, and the
                        ' rule is saved back; "<TITLE>old</TITLE>" becomes
                        ' "<TITLE>\page001.</TITLE>". If either string lacks one of the tags,
                        ' Substring throws, the empty Catch swallows it, and that rule is left out
                        ' of the listing.
                        If regulationKey(regulationIndex).Contains("<TITLE>") Then
                            ack = regulationKey(regulationIndex)
                            ack = ack.Substring(0, ack.IndexOf("<TITLE>") + 7) & title & ack.Substring(ack.IndexOf("</TITLE>"))
                            regulationKey(regulationIndex) = ack
                            ack = regulationTo(regulationIndex)
                            ack = ack.Substring(0, ack.IndexOf("<TITLE>") + 7) & title & ack.Substring(ack.IndexOf("</TITLE>"))
                            regulationTo(regulationIndex) = ack
                            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "aranan" & regulationIndex, regulationKey(regulationIndex))
                            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "sonuç" & regulationIndex, regulationTo(regulationIndex))
                        End If
                        ' Entries are listed 1-based, in the same "N: -" / "   -" layout that the
                        ' _CorrectionSabit.txt reader above accepts.
                        LineStr &= vbNewLine & regulationIndex + 1 & ": -" & regulationKey(regulationIndex) & vbNewLine & "   -" & regulationTo(regulationIndex)
                    Catch
                    End Try
                Next
                ' The file is written before _linkDüzeltme.txt is appended, so that text appears
                ' only in the dialog.
                My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\_CorrectionStr.txt", LineStr, False)
                If My.Computer.FileSystem.FileExists(Application.StartupPath & "\_linkDüzeltme.txt") Then
                    LineStr &= vbNewLine & "HTML Document Regulations:" & vbNewLine & My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\_linkDüzeltme.txt")
                End If
                ' DefaultButton2 makes No the default, so pressing Enter applies the rules without
                ' editing them.
                LineStr = MsgBox("DO YOU WANT REGULATION KEYS TO BE RENEWED?" & vbNewLine & LineStr, MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.SystemModal, "DO YOU WANT REGULATION KEYS TO BE RENEWED?")
                ' No switches prompts off for later calls and applies the stored rules. Any other
                ' answer opens the editing panel instead.
                If LineStr = MsgBoxResult.No Then
                    MessagesMenu.Checked = False
                Else
                    ' Rule 0 is shown first. Label2 is set to "n/1: FILE REGULATIONS: ...", the
                    ' form Button7_Click parses to step through the remaining rules.
                    regulationKey(0) = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "aranan" & 0, "")
                    regulationTo(0) = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "sonuç" & 0, "")
                    Panel2.Visible = True
                    TextBox3.Text = regulationKey(0)
                    TextBox4.Text = regulationTo(0)
                    Label2.Text = regulationNumber & "/1: FILE REGULATIONS: Write 'to be looked' and 'to be put instead' into the text boxes, then click button! TITLE: " & title
                    Button7.Focus()
                    Application.DoEvents()
                    ' The sentinel makes TitleLinksToolStripMenuItem_Click stop without writing
                    ' anything.
                    Return "&#Norralin;"
                End If
            End If
            ' The rules are read again from the registry here, so title updates written back in
            ' the listing loop take effect. A rule whose read throws is skipped.
            For regulationIndex = 0 To regulationNumber - 1
                Try
                    regulationKey(regulationIndex) = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "aranan" & regulationIndex, "")
                    regulationTo(regulationIndex) = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "sonuç" & regulationIndex, "")
                Catch
                    Continue For
                End Try
                ' An empty key is never used as a search string. The rule is skipped, with a
                ' message shown only while MessagesMenu is checked.
                If regulationKey(regulationIndex) = "" Then
                    If MessagesMenu.Checked Then MsgBox((regulationIndex + 1) & ". String Regulation can not be done, because 'to be changed?' is null string!:  " & regulationKey(regulationIndex))
                Else
                    astring = Replace(astring, regulationKey(regulationIndex), regulationTo(regulationIndex))
                End If
            Next regulationIndex
        ElseIf regulationNumber = 1 Then
            ' One unnumbered pair is offered for editing. The replacement runs only for a
            ' non-empty search text, and only then is the pair saved.
            Line = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "aranan", "")
            ack = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "sonuç", "")
            Line = InputBox("Text to be regulated:", , Line)
            ack = InputBox("Text to be regulated:", , ack)
            If Line <> "" Then
                astring = Replace(astring, Line, ack)
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "aranan", Line)
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "sonuç", ack)
            Else
                MsgBox("Not Changed!")
            End If
        End If
        Return astring
    End Function

    Private Sub titlePlaceFinderToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles titlePlaceFinderToolStripMenuItem.Click
        ' The answer is stored even when it is empty, and a cancelled box returns an empty string.
        Dim line As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "işaretyerbulucu", "bold;")
        line = InputBox("link place sign: Title link place finder?", "SIGN PLACE FINDER", line)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "işaretyerbulucu", line)
        ' başlıkLinkler asks for the finder only while işaretYerBulucu is empty, so the new one is
        ' used from now on.
        işaretYerBulucu = line
    End Sub

    ''' <summary>
    ''' Builds navigation for a numbered page series. The Hypertml_linkler.txt template gets one
    ''' Hypertml_Table2.txt row per four pages, with each cell pointing at a page. A &lt;select&gt;
    ''' listing every page is appended after the literal "selectOptionStr=", so the result can be
    ''' split there.
    ''' </summary>
    Private Function linklerFrame(ByVal fileName)
        Dim ack1, Numara, Table2, linklerTop, paddedPage, Sonuç As String
        Dim digitNumber, page, page2 As Integer
        If Not My.Computer.FileSystem.FileExists(Application.StartupPath & "\Hypertml_Table2.txt") Then
            LinklersUAT("Table2")
        End If
        Table2 = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\Hypertml_Table2.txt")

        If Not My.Computer.FileSystem.FileExists(Application.StartupPath & "\Hypertml_linkler.txt") Then
            LinklersUAT("linkler")
        End If
        linklerTop = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\Hypertml_linkler.txt")
        Dim sayfaAdresi As String = Mid(fileName, 1, fileName.LastIndexOf("."))
        ' Only the file name is kept, for example "page001.htm" from "C:\a\page001.htm".
        sayfaAdresi = Mid(fileName, fileName.LastIndexOf("\") + 2)
        ' The answer is converted to Integer implicitly, so a non-numeric entry throws.
        digitNumber = InputBox("Enter the number of the first page", "First Page Number", 1)
        page = digitNumber - 1
        ' The last page number is the first page plus the count of files in the same folder with
        ' the same extension, minus one. A first page of 1 with 12 ".htm" files gives 12.
        For Each dosya In My.Computer.FileSystem.GetFiles(Mid(fileName, 1, fileName.LastIndexOf("\")), FileIO.SearchOption.SearchTopLevelOnly, "*." & Mid(fileName, fileName.LastIndexOf(".") + 2))
            page = page + 1
        Next
        Numara = page
        If Numara.Length = 1 Then
            Numara = "00" & Numara
        ElseIf Numara.Length = 2 Then
            Numara = "0" & Numara
        End If
        ack1 = ""
        Sonuç = vbNewLine & "<select id=""mySelect"" onchange=""if(this.options[this.selectedIndex].value != ''){window.top.location.href=this.options[this.selectedIndex].value}"" atomicselection=""true"" style=""background-color: #F4F7EC; font-weight: bold;"">"
        page2 = digitNumber
        Do
            ' Pads to three digits: 7 becomes "007" and 42 becomes "042"; 100 and above stay as
            ' they are.
            paddedPage = page2
            If paddedPage.Length = 1 Then
                paddedPage = "00" & paddedPage
            ElseIf paddedPage.Length = 2 Then
                paddedPage = "0" & paddedPage
            End If

            ' Pages 1, 5, 9 and so on (remainder 1) insert a fresh Table2 row before the marker,
            ' and that page and the next three fill its placeholders Adres001..004 and
            ' Sayfa001..004. A first page with any other remainder finds only placeholders already
            ' present in the linkler template.
            Select Case page2 Mod 4
                Case 1
                    linklerTop = Mid(linklerTop, 1, InStr(linklerTop, "&Sayfa_link_satır_ek;", vbTextCompare) - 1) & Table2 & Mid(linklerTop, InStr(linklerTop, "&Sayfa_link_satır_ek;", vbTextCompare))
                    ' The three characters before the extension are replaced by the padded number.
                    ' For "page001.htm", LastIndexOf(".") is 7, Mid(...,1,4) gives "page" and
                    ' Mid(...,8) gives ".htm", so page 7 yields "page007.htm".
                    linklerTop = Replace(linklerTop, "Adres001.htm", ack1 & Mid(sayfaAdresi, 1, sayfaAdresi.LastIndexOf(".") - 3) & paddedPage & Mid(sayfaAdresi, sayfaAdresi.LastIndexOf(".") + 1))
                    linklerTop = Replace(linklerTop, "Sayfa001", paddedPage & "&nbsp;", 1, 1)
                Case 2
                    linklerTop = Replace(linklerTop, "Adres002.htm", ack1 & Mid(sayfaAdresi, 1, sayfaAdresi.LastIndexOf(".") - 3) & paddedPage & Mid(sayfaAdresi, sayfaAdresi.LastIndexOf(".") + 1))
                    linklerTop = Replace(linklerTop, "Sayfa002", paddedPage & "&nbsp;")
                Case 3
                    linklerTop = Replace(linklerTop, "Adres003.htm", ack1 & Mid(sayfaAdresi, 1, sayfaAdresi.LastIndexOf(".") - 3) & paddedPage & Mid(sayfaAdresi, sayfaAdresi.LastIndexOf(".") + 1))
                    linklerTop = Replace(linklerTop, "Sayfa003", paddedPage & "&nbsp;")
                Case 0
                    linklerTop = Replace(linklerTop, "Adres004.htm", ack1 & Mid(sayfaAdresi, 1, sayfaAdresi.LastIndexOf(".") - 3) & paddedPage & Mid(sayfaAdresi, sayfaAdresi.LastIndexOf(".") + 1))
                    linklerTop = Replace(linklerTop, "Sayfa004", paddedPage)
            End Select
            ' Every page also gets an option whose value is the same address, and the onchange
            ' script above sends the top window to it.
            Sonuç = Sonuç & vbNewLine & "<option value=""" & Mid(sayfaAdresi, 1, sayfaAdresi.LastIndexOf(".") - 3) & paddedPage & Mid(sayfaAdresi, sayfaAdresi.LastIndexOf(".") + 1) & """>" & paddedPage & "</option>"
            page2 += 1
        Loop While page2 <= page
        Sonuç = Sonuç & vbNewLine & "</select>&nbsp;"

        linklerTop = Replace(linklerTop, "&Sayfa_link_satır_ek;", "", 1, 1)
        ' Cells whose pages do not exist still hold an "Adres" placeholder. Each such <TD ... /TD>
        ' cell, found backwards and forwards from the match, becomes "<TD>&nbsp;</TD>"; pages 1 to
        ' 10 leave Adres003 and Adres004 in the third row. The search ignores case, so the
        ' templates must hold no other "adres" text.
        digitNumber = InStr(linklerTop, "Adres", vbTextCompare)
        Do While digitNumber > 0
            digitNumber = InStrRev(linklerTop, "<TD", digitNumber, vbTextCompare)
            page = InStr(digitNumber, linklerTop, "/TD>", vbTextCompare)
            linklerTop = Mid(linklerTop, 1, digitNumber - 1) & "<TD>&nbsp;</TD>" & Mid(linklerTop, page + 4)
            ' Searching again from the cell's start is enough, because the replacement cell holds
            ' no placeholder.
            digitNumber = InStr(digitNumber, linklerTop, "Adres", vbTextCompare)

        Loop

        Return linklerTop & "selectOptionStr=" & Sonuç
    End Function

    ''' <summary>
    ''' Toggles between TextBox2 and a same-sized RichTextBox1. When shown, RichTextBox1 loads the
    ''' clipboard's RTF and its raw markup is copied to TextBox1; hiding it clears the rich text.
    ''' </summary>
    Private Sub RichTextControlToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextControlToolStripMenuItem.Click
        If RichTextBox1.Visible = False Then
            RichTextBox1.Width = TextBox2.Width
            RichTextBox1.Height = TextBox2.Height
            TextBox2.Visible = False
            RichTextBox1.Visible = True
            RichTextBox1.Rtf = Clipboard.GetData(DataFormats.Rtf)
            TextBox1.Text = RichTextBox1.Rtf
        Else
            RichTextBox1.Clear()
            RichTextBox1.Visible = False
            TextBox2.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' The prompt defaults to the saved value, or to "Türk Harf" when none is saved. An empty or
    ''' cancelled answer leaves the stored value as it was.
    ''' </summary>
    Private Sub CustomLetterToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CustomLetterToolStripMenuItem.Click
        Dim outs As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "custom_letter", "Türk Harf")
        outs = InputBox("Custom Letter?", , outs)
        If outs <> "" Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "custom_letter", outs)
        End If
    End Sub

End Class
