' Handles the Files Regulations menu command: after the user picks one file, every file with a
' chosen extension in that file's folder is read, repaired and optionally converted, and each
' result is written into a subfolder named after the file's base name minus its last three
' characters. When Table Page Links is checked, frame, link, index and main frame pages are first
' built in that subfolder from templates in the startup folder, and after the loop the heading
' blocks gathered from each file are added to the link page. Menu check states decide which steps
' run for each file, and the counter c makes first-file-only actions happen once. Finally,
' correction pairs saved in the registry are listed in a text file, which is copied with the link
' correction file into the chosen folder.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub FilesRegulationsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FilesRegulationsToolStripMenuItem.Click
        Dim eskiAdKısmı, stra2, yeniAdKısmı, kaynak, hedef, hedefYol, uzanti, katlogdizin, ba, kat4 As String
        Dim linkAll As String = ""
        Dim kznk, dznk As Long
        Dim cevap, yeniAd As String
        Dim gecici As String = ""
        Dim selectOptionStr As String = ""
        Dim arananlar(0) As String
        Dim sonuçlar(0) As String
        Dim kat2 As String = ""
        Dim kat3 As String = ""
        'FOR LinkRegulations Operations
        Dim c As Integer
        ' A label reading CONTINUE FILE REGULATIONS marks a repeated run; c = 1 then skips the
        ' first-file step that checks MessagesMenu before link regulation.
        If Label2.Text = "CONTINUE FILE REGULATIONS" Then
            Label2.Text = Nothing
            MsgBox("FILE REGULATIONS REPEATED ONCE MORE FROM THE BEGINNING, DON'T WORRY, JUST ONCE MORE..")
            c = 1
            MessagesMenu.Checked = False
        End If
        hedefYol = ""
        FilesRegulationsToolStripMenuItem.Checked = True
        CheckBox2.Checked = True
        If OpenFileDialog1.ShowDialog() = DialogResult.Cancel Then
            Exit Sub
        Else
            katlogdizin = OpenFileDialog1.FileName
            ' Keeps the folder of the chosen file without a trailing backslash, e.g.
            ' C:\docs\book001.htm gives C:\docs; every matching file in this folder is processed
            ' below.
            katlogdizin = Mid(katlogdizin, 1, InStrRev(katlogdizin, "\") - 1)
        End If
        If TablePageLinksToolStripMenuItem.Checked Then 'repeating the file name directory
            ' Builds the output folder from the chosen file: C:\docs\book001.htm gives
            ' C:\docs\book001, then \book001 (the 0-based index plus 1 used as a 1-based start
            ' lands on the backslash), then \book after dropping the last three characters, so
            ' gecici is book and kat3 is C:\docs\book. Each file's output path in the loop uses
            ' the same rule, so files of one series share this folder.
            kat3 = Mid(OpenFileDialog1.FileName, 1, OpenFileDialog1.FileName.LastIndexOf("."))
            kat3 = Mid(kat3, kat3.LastIndexOf("\") + 1)
            kat3 = Mid(kat3, 1, kat3.Length - 3)
            gecici = kat3.Substring(1)
            kat3 = Mid(OpenFileDialog1.FileName, 1, OpenFileDialog1.FileName.LastIndexOf("\")) + kat3
            If Not My.Computer.FileSystem.DirectoryExists(kat3) Then My.Computer.FileSystem.CreateDirectory(kat3)
            hedef = linklerFrame(OpenFileDialog1.FileName)
            ' Splits the frame text at the first "selectOptionStr=". selectOptionStr keeps what
            ' follows for TablePageLinks, and hedef keeps what precedes it. The marker must be
            ' present, since a missing one gives Mid a length of -1, which throws.
            selectOptionStr = Mid(hedef, InStr(hedef, "selectOptionStr=", CompareMethod.Text) + Len("selectOptionStr="))
            hedef = Mid(hedef, 1, InStr(hedef, "selectOptionStr=", CompareMethod.Text) - 1)
            ' gecici is passed to every later linkRegulations call, so it stays empty when Table
            ' Page Links is off.
            hedef = linkRegulations(hedef, Trim(gecici))
            ' When converting with either radio button, the first Ru and Tr link placeholders
            ' become linkler.html; otherwise only the Tr placeholder is replaced and the Ru one
            ' stays in linklerTop.html.
            If HtmConvertToolStripMenuItem.Checked And RadioButton1.Checked = True Then
                hedef = Replace(hedef, "&#RuLinklerLink;", "linkler.html", 1, 1, CompareMethod.Text)
                hedef = Replace(hedef, "&#TrLinklerLink;", "linkler.html", 1, 1, CompareMethod.Text)
            ElseIf HtmConvertToolStripMenuItem.Checked And RadioButton2.Checked = True Then
                hedef = Replace(hedef, "&#RuLinklerLink;", "linkler.html", 1, 1, CompareMethod.Text)
                hedef = Replace(hedef, "&#TrLinklerLink;", "linkler.html", 1, 1, CompareMethod.Text)
            Else
                linkAll = "rus"
                hedef = Replace(hedef, "&#TrLinklerLink;", "linkler.html", 1, 1, CompareMethod.Text)
            End If
            If HtmConvertToolStripMenuItem.Checked Then
                My.Computer.FileSystem.WriteAllText(kat3 + "\linklerTop.html", hedef, False)
            Else
                My.Computer.FileSystem.WriteAllText(kat3 + "\linklerTop.html", hedef, False)
            End If
            ' The link page template must exist in the startup folder, or the run stops before any
            ' file is processed. Its first title placeholder gets a fixed title and its row
            ' placeholder is removed.
            If My.Computer.FileSystem.FileExists(Application.StartupPath + "\Hypertml_linkler.txt") = False Then
                MsgBox("Önce " & Application.StartupPath + "\Hypertml_linkler.txt dosya örneğini oluşturun,\nSonra Yeniden deneyin!!!")
                Exit Sub
            Else
                hedef = My.Computer.FileSystem.ReadAllText(Application.StartupPath + "\Hypertml_linkler.txt")
                hedef = Replace(hedef, "&Başlik;", "Caprakla", 1, 1, CompareMethod.Text)  '30/01/2012 2098
                hedef = Replace(hedef, "&Sayfa_link_satır_ek;", "", 1, 1)
                My.Computer.FileSystem.WriteAllText(kat3 + "\linkler.html", hedef, False)
            End If
            'Baslikarasayfasi Control
            If My.Computer.FileSystem.FileExists(Application.StartupPath & "\Hypertml_Index.txt") = False Then
                ' LinklersUAT is called with Index when the index template is missing, before the
                ' template is read.
                LinklersUAT("Index")
            End If
            ' The index and main frame pages take as title the output folder name after the last
            ' backslash of kat3, e.g. book for C:\docs\book.
            hedef = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\Hypertml_Index.txt")
            If HtmConvertToolStripMenuItem.Checked Then
                hedef = Replace(hedef, "&Başlik;", Mid(kat3, kat3.LastIndexOf("\") + 2), 1, 1, CompareMethod.Text)  '30/01/2012 2098
                My.Computer.FileSystem.WriteAllText(kat3 + "\index.html", hedef, False)
            Else
                hedef = Replace(hedef, "&Başlik;", Mid(kat3, kat3.LastIndexOf("\") + 2), 1, 1, CompareMethod.Text)  '30/01/2012 2098
                My.Computer.FileSystem.WriteAllText(kat3 + "\index.html", hedef, False)
            End If
            'MainFrame Control
            If My.Computer.FileSystem.FileExists(Application.StartupPath + "\Hypertml_mainFrame.txt") = False Then
                MsgBox("Önce " & Application.StartupPath + "\Hypertml_MainFrame.txt dosya örneğini oluşturun,\nSonra Yeniden deneyin!!!")
                Exit Sub
            Else
                hedef = My.Computer.FileSystem.ReadAllText(Application.StartupPath + "\Hypertml_mainFrame.txt")
                hedef = Replace(hedef, "&Başlik;", Mid(kat3, kat3.LastIndexOf("\") + 2), 1, 1, CompareMethod.Text)  '30/01/2012 2098
                My.Computer.FileSystem.WriteAllText(kat3 + "\mainFrame.html", hedef, False)
            End If
        End If
        Me.TextBox1.Clear()
        Me.TextBox2.Clear()
        '120810
        kat3 = ""
        hedef = ""
        ' Comparing a string with Nothing treats Nothing as an empty string, so this branch runs
        ' when a folder was found.
        If katlogdizin <> Nothing Then 'Dizin in OpenFileDialog Bir sonucu var
            yeniAdKısmı = ""
            eskiAdKısmı = ""
            stra2 = ""
            ' The default answer is the chosen file's extension without the dot, e.g. htm; only
            ' the top level of the folder is searched.
            uzanti = InputBox("File extension?", "File extension", Mid(OpenFileDialog1.FileName, OpenFileDialog1.FileName.LastIndexOf(".") + 2))
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(katlogdizin, FileIO.SearchOption.SearchTopLevelOnly, "*." & uzanti)
                ' The steps below split the path at backslashes, which GetFiles does not give under Mono.
                foundFile = Replace(foundFile, "/", "\")
                TextBox1.Text = UCase(foundFile)
                If Me.HtmConvertToolStripMenuItem.Checked Or Me.LinkRegulationsToolStripMenuItem.Checked Or Me.TitleLinksMenuItem.Checked Or Me.TablePageLinksToolStripMenuItem.Checked Then
                    hedef = My.Computer.FileSystem.ReadAllText(foundFile)
                    ' Both searches start from the end (-1) and ignore case, so kznk and dznk are
                    ' 1-based positions of the last </ru> and last <ru>, 0 when absent. And binds
                    ' tighter than Or: a close is added when the last <ru> comes after the last
                    ' </ru>, or when there is a <ru> but no </ru>; e.g. <ru>a</ru><ru>b</BODY>
                    ' gets </ru> inserted before </BODY. Closes with no open only raise a message
                    ' and the text is kept.
                    kznk = InStrRev(hedef, "</ru>", -1, CompareMethod.Text) 'kapatma 21.12.2010 13:59
                    dznk = InStrRev(hedef, "<ru>", -1, CompareMethod.Text)  '12/28/2011 d 02
                    If kznk < dznk And kznk > 0 And dznk > 0 Or dznk > 0 And kznk = 0 Then '12/28/2011 d 02
                        kznk = hedef.LastIndexOf("</BODY", StringComparison.OrdinalIgnoreCase)
                        hedef = hedef.Substring(0, kznk) + "</ru>" + hedef.Substring(kznk)
                    ElseIf dznk = 0 And kznk > 0 Then
                        MsgBox("There is problem with <ru></ru> matching at file number = " & foundFile)
                    End If '22.12.2010 00:49
                    ' stra2 keeps the text after the <ru> repair and before conversion, for
                    ' display next to the converted text.
                    stra2 = hedef
                    If HtmConvertToolStripMenuItem.Checked Then
                        ' Only extensions other than htm and html, in any case, go through the
                        ' per-character mapping. htm and html go through functionHtmDocumentDüzenleme.
                        If LCase(uzanti) <> "htm" And LCase(uzanti) <> "html" Then
                            hedef = harfDüzeltme(hedef, "evet")
                            kat4 = Nothing
                            ' Each character of the harfDüzeltme result is mapped through
                            ' karşılıkBulma and appended to kat4, with DoEvents keeping the form
                            ' responsive. If a mapping throws, the message is shown and hedef
                            ' becomes only the characters mapped so far. An empty document leaves
                            ' kat4 Nothing, which later counts as empty text and shows the save
                            ' message.
                            Try
                                Do While Len(hedef) <> 0 'uzunluk = 0 olmadığı sürece yani
                                    kat3 = Mid(hedef, 1, 1)
                                    kat4 = kat4 & karşılıkBulma(kat3)
                                    hedef = Mid(hedef, 2)
                                    Application.DoEvents()
                                Loop
                            Catch
                                MsgBox("An error happened here!")
                            End Try
                            hedef = kat4
                            TextBox1.Text = hedef
                            TextBox2.Text = stra2
                            System.Windows.Forms.Application.DoEvents()
                        Else
                            TextBox1.Text = UCase(foundFile)
                            Application.DoEvents()
                            ' The progress bar range is the document length in characters; the bar
                            ' and cursor are reset after functionHtmDocumentDüzenleme returns.
                            Cursor.Current = Cursors.WaitCursor
                            ProgressBar1.Enabled = True
                            ProgressBar1.Visible = True
                            ProgressBar1.Minimum = 1
                            ProgressBar1.Maximum = Len(hedef)
                            hedef = functionHtmDocumentDüzenleme(hedef)
                            ProgressBar1.Visible = False
                            ProgressBar1.Maximum = 1
                            ProgressBar1.Enabled = False
                            Cursor.Current = Cursors.Default
                        End If
                    Else
                        TextBox2.Text = hedef
                    End If
                    If Me.TitleLinksMenuItem.Checked Or Me.TablePageLinksToolStripMenuItem.Checked Then
                        If Me.TablePageLinksToolStripMenuItem.Checked Then
                            ' selectOptionStr was filled from the frame text above, and both steps
                            ' run only when TablePageLinks is checked.
                            hedef = TablePageLinks(foundFile + vbNewLine + hedef, selectOptionStr)
                        End If
                        If Me.TitleLinksMenuItem.Checked Then
                            hedef = başlıkLinkler(hedef, Mid(foundFile, foundFile.LastIndexOf("\") + 2))
                            ' başlıkLinkler gets the file name without its folder. The text
                            ' between &#BAŞLIKLAR; and the end marker, cut at any <select, becomes
                            ' this file's entry in the heading list kat2.
                            dznk = InStr(hedef, "&#BAŞLIKLAR;", CompareMethod.Text)
                            If InStr(dznk + Len("&#BAŞLIKLAR;"), hedef, "&BAŞLIKLAR BURADA BİTİYOR;", CompareMethod.Text) > 0 Then
                                ba = Mid(hedef, dznk + Len("&#BAŞLIKLAR;"), InStr(dznk + Len("&#BAŞLIKLAR;"), hedef, "&BAŞLIKLAR BURADA BİTİYOR;", CompareMethod.Text) - (dznk + Len("&#BAŞLIKLAR;")))
                                If InStr(ba, "<select", CompareMethod.Text) > 0 Then ba = Mid(ba, 1, InStr(ba, "<select", CompareMethod.Text) - 1)

                                ' Each <a name= opening tag is removed up to its next >, and the
                                ' search restarts at the same position because the rest of the
                                ' text shifted left; e.g. x<a name="p1">y becomes xy.
                                kznk = InStr(ba, "<a name=", CompareMethod.Text)
                                Do While kznk > 0
                                    ba = Mid(ba, 1, kznk - 1) + Mid(ba, InStr(kznk, ba, ">", CompareMethod.Text) + 1)
                                    kznk = InStr(kznk, ba, "<a name=", CompareMethod.Text)
                                Loop
                                ' The headings are shown on the link page, so bookmark links get
                                ' the file name in front, e.g. #yerimleci becomes
                                ' book001.htm#yerimleci, and target=mainFrame opens them in the
                                ' main frame. Stray </b> and </i> closes are dropped when the
                                ' block has no matching opening tag.
                                ba = Replace(ba, "#yerimleci", Mid(foundFile, foundFile.LastIndexOf("\") + 2) & "#yerimleci", 1, -1, CompareMethod.Text)
                                If InStr(ba, "<b>", CompareMethod.Text) = 0 Then ba = Replace(ba, "</b>", "", 1, -1, CompareMethod.Text)
                                If InStr(ba, "<i>", CompareMethod.Text) = 0 Then ba = Replace(ba, "</i>", "", 1, -1, CompareMethod.Text)
                                If InStr(ba, "font-size:10pt;", CompareMethod.Text) > 0 Then
                                    ba = Replace(ba, "font-size:10pt;", "font-size: 11pt; font-style: italic; font-weight: bold;", 1, -1, CompareMethod.Text)
                                End If
                                ba = Replace(ba, "href=", "target=mainFrame href=", 1, -1, CompareMethod.Text)
                                ' Each entry starts with a red link back to #başa, labelled and
                                ' anchored by the three characters before the extension dot: for
                                ' book001.htm, LastIndexOf(".") is 7, Mid starts at 1-based 5, and
                                ' the label is 001.
                                kat2 = kat2 + "<span style=""color: #878B74; font-size: 12pt; font-weight: bold;""><!--u--><a name=""" + Mid(foundFile, foundFile.LastIndexOf(".") - 2, 3) _
                                    + """></a><a href=""#başa"" style=""color:red"">" + Mid(foundFile, foundFile.LastIndexOf(".") - 2, 3) + ":&nbsp;</a><!--/u--></span><br>" + ba
                            End If
                            ' In the page itself the start marker is removed, then everything from
                            ' its position up to the next <select, so the heading block is dropped
                            ' while the select list stays; the end marker is removed if present.
                            If dznk > 0 Then
                                hedef = Mid(hedef, 1, dznk - 1) + Mid(hedef, dznk + Len("&#BAŞLIKLAR;"))
                                hedef = Mid(hedef, 1, dznk - 1) + Mid(hedef, InStr(dznk, hedef, "<select", CompareMethod.Text))
                                kznk = InStr(hedef, "&BAŞLIKLAR BURADA BİTİYOR;", CompareMethod.Text)
                                If kznk > 0 Then
                                    hedef = Mid(hedef, 1, kznk - 1) + Mid(hedef, kznk + Len("&BAŞLIKLAR BURADA BİTİYOR;"))
                                End If
                            End If
                        End If
                    End If
                    If Me.LinkRegulationsToolStripMenuItem.Checked Then
                        ' c is 0 only for the first file of a fresh run, so MessagesMenu is
                        ' checked once here.
                        If c = 0 Then
                            Me.MessagesMenu.Checked = True 'Following intilaf hakkında durum bilgi verici hatırlatıcı
                        End If
                        hedef = linkRegulations(hedef, Trim(gecici))
                        ' This result ends the whole handler at once, skipping the remaining
                        ' files, the link page update and the registry summary.
                        If hedef = "&#Norralin;" Then
                            Exit Sub 'Tüm file İncele Varsa bağlantıları yok
                        End If
                    End If
                    If c = 0 Then
                        c = 1
                    End If

                    ' The output path follows the same folder rule as the frame pages plus the
                    ' original file name: C:\docs\book001.htm is written to
                    ' C:\docs\book\book001.htm.
                    hedefYol = Mid(foundFile, 1, foundFile.LastIndexOf("."))
                    hedefYol = Mid(hedefYol, hedefYol.LastIndexOf("\") + 1)
                    hedefYol = Mid(hedefYol, 1, hedefYol.Length - 3)
                    hedefYol = Mid(foundFile, 1, foundFile.LastIndexOf("\")) + hedefYol
                    If Not My.Computer.FileSystem.DirectoryExists(hedefYol) Then My.Computer.FileSystem.CreateDirectory(hedefYol) 'Dizin Varsa herhangi sorunu çıkmıyor.

                    hedefYol = hedefYol + Mid(foundFile, foundFile.LastIndexOf("\") + 1)
                    'OFD VAR
                    If HtmConvertToolStripMenuItem.Checked Then
                        If RadioButton1.Checked = True Then
                            hedefYol = Mid(hedefYol, 1, hedefYol.LastIndexOf("\") + 1) + Mid(hedefYol, hedefYol.LastIndexOf("\") + 2)
                        Else
                            hedefYol = Mid(hedefYol, 1, hedefYol.LastIndexOf("\") + 1) + Mid(hedefYol, hedefYol.LastIndexOf("\") + 2)
                        End If
                    End If
                    ' Nothing also counts as empty here, so a file whose processed text is empty
                    ' is not written.
                    If hedef <> "" And hedefYol <> "" Then
                        My.Computer.FileSystem.WriteAllText(hedefYol, hedef, False, System.Text.Encoding.UTF8)
                    Else
                        MsgBox("Save file name can not be found!")
                    End If
                End If

                Application.DoEvents()
                ' With RusRus checked the file is loaded into the browser, and its DocumentText is
                ' copied to TextBox2, written back to the browser and shown in a message box.
                If Me.RusRusToolStripMenuItem.Checked Then
                    WebBrowser1.Navigate(foundFile)
                    Application.DoEvents()
                    TextBox2.Text = WebBrowser1.DocumentText
                    WebBrowser1.DocumentText = TextBox2.Text
                    Me.Button5.Visible = True
                    System.Windows.Forms.Application.DoEvents()
                    MsgBox(TextBox2.Text)
                End If
                If Me.RenameFilesToolStripMenuItem.Checked Then
                    ' RenameFile takes the new name only, not a path, so yeniAd holds just the file
                    ' name; hedefYol keeps the output path for the link pages after the loop.
                    yeniAd = Mid(foundFile, InStrRev(foundFile, "\") + 1)
                    ' The name parts are asked only at the first file, because yeniAdKısmı stays
                    ' set for the rest of the loop; each prompt offers the current file name as
                    ' default. An empty answer ends the loop, so later files are neither processed
                    ' nor renamed.
                    If yeniAdKısmı = "" Then
                        eskiAdKısmı = InputBox("Enter current name section, to be replaced with New", "Current Name Section", yeniAd)
                        If eskiAdKısmı = "" Then
                            MsgBox("Current name section not Entered!, control Menu's once more than Try again from the beginning..")
                            Exit For
                        Else
                            yeniAdKısmı = InputBox("Enter new name section", "New Name Section", yeniAd)
                            If yeniAdKısmı = "" Then
                                MsgBox("New name section not Entered!, control Menu's once more than Try again from the beginning..")
                                Exit For
                            End If
                        End If
                    End If
                    If eskiAdKısmı <> "" And yeniAdKısmı <> "" Then
                        ' Binary comparison makes the replacement case-sensitive, and every
                        ' occurrence in the name is replaced.
                        yeniAd = Replace(yeniAd, eskiAdKısmı, yeniAdKısmı, 1, -1, CompareMethod.Binary)
                    Else
                        MsgBox("File Name can not be changed!")
                    End If

                    Try
                        ' Renaming comes after the output was written under the old name. On
                        ' failure the user may stop renaming: Yes unchecks the menu item, so later
                        ' files are still processed but no longer renamed.
                        My.Computer.FileSystem.RenameFile(foundFile, yeniAd)

                    Catch
                        MsgBox(foundFile & " is stayed as before!")
                        cevap = MsgBox("Do you want to STOP the Rename operation?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Stop Rename Operation?")
                        If cevap = MsgBoxResult.Yes Then
                            RenameFilesToolStripMenuItem.Checked = False
                        End If
                    End Try
                End If
            Next
            ' After the loop the boxes show the last file's result and its text before conversion.
            TextBox1.Text = hedef
            TextBox2.Text = stra2
            System.Windows.Forms.Application.DoEvents()
            kaynak = ""
            ' stra2 becomes the folder of the last output path, e.g. C:\docs\book; kaynak is
            ' empty, so the pages used are stra2\linkler.html and stra2\index.html.
            If hedefYol.Length > 0 And Me.TablePageLinksToolStripMenuItem.Checked Then
                If hedefYol.LastIndexOf("\") >= 0 Then
                    stra2 = Mid(hedefYol, 1, hedefYol.LastIndexOf("\"))
                End If
                If My.Computer.FileSystem.FileExists(stra2 + "\" + kaynak + "linkler.html") Then
                    hedef = My.Computer.FileSystem.ReadAllText(stra2 + "\" + kaynak + "linkler.html")
                    ' All heading entries collected in kat2 are inserted before the first </body>
                    ' of the link page, after two line breaks, with their left margin set to 0pt.
                    If InStr(hedef, "</body>", CompareMethod.Text) > 0 Then
                        If HtmConvertToolStripMenuItem.Checked AndAlso RadioButton1.Checked Then
                            kat2 = Replace(kat2, "href=""", "href=""" + kaynak, 1, -1, CompareMethod.Text)
                        End If
                        kat2 = Replace(kat2, "margin-left:20pt", "margin-left:0pt", 1, -1, CompareMethod.Text)
                        hedef = Mid(hedef, 1, InStr(hedef, "</body>", CompareMethod.Text) - 1) + "<br><br>" + kat2 _
                        + Mid(hedef, InStr(hedef, "</body>", CompareMethod.Text))
                    End If
                    If Me.LinkRegulationsToolStripMenuItem.Checked Then
                        hedef = linkRegulations(hedef, Trim(gecici))
                    End If
                    My.Computer.FileSystem.WriteAllText(stra2 + "\" + kaynak + "linkler.html", hedef, False)

                    'TOPLU INDEX Yada Ana Sayfa INCELEME
                    hedef = My.Computer.FileSystem.ReadAllText(stra2 + "\" + kaynak + "index.html")
                    ' index.html is read whenever linkler.html exists, and link regulation is
                    ' applied to it only when Link Regulations is checked.
                    If Me.LinkRegulationsToolStripMenuItem.Checked Then
                        hedef = linkRegulations(hedef, Trim(gecici))
                    End If
                    My.Computer.FileSystem.WriteAllText(stra2 + "\" + kaynak + "index.html", hedef, False)
                End If
            End If
        Else
            MsgBox("Directory not entered!")
        End If

        'Düzeltilmesi Gereken Paragrafların Saklanılmesi

        dznk = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "regulationNumber", 1)
        ' regulationNumber under HKEY_CURRENT_USER\GalteZaKey gives the count of saved search and
        ' result pairs, read as 1 when the value is absent, and only counts above 1 are listed.
        ' With a count of 3 the arrays get indices 0 to 2 and values aranan0 to aranan2 and sonuç0
        ' to sonuç2 are read.
        If dznk > 1 Then
            ReDim Preserve arananlar(dznk - 1)
            ReDim Preserve sonuçlar(dznk - 1)
            hedef = "Previous Saved HTML Document Regulations:"
            For kznk = 0 To dznk - 1
                Try
                    arananlar(kznk) = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "aranan" & kznk, "")
                    sonuçlar(kznk) = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "sonuç" & kznk, "")
                    ' Entries are numbered from 1, each search text on one line and its result
                    ' indented below; a failing read skips that entry.
                    hedef = hedef & vbNewLine & kznk + 1 & ": -" & arananlar(kznk) & vbNewLine & "   -" & sonuçlar(kznk)
                Catch
                End Try
            Next
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\_CorrectionStr.txt", hedef, False)
        End If
        ' Both helper files are copied from the startup folder into the chosen folder when
        ' present, so an earlier _CorrectionStr.txt is also copied when no list was written in
        ' this run.
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\_linkDüzeltme.txt") Then
            FileCopy(Application.StartupPath & "\_linkDüzeltme.txt", katlogdizin + "\_linkDüzeltme.txt")
        End If
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\_CorrectionStr.txt") Then
            FileCopy(Application.StartupPath & "\_CorrectionStr.txt", katlogdizin + "\_CorrectionStr.txt")

        End If
        ' The menu check is cleared only here, when the handler reaches its end.
        TextBox1.AppendText("JOB ACCOMPLISHED!")
        Me.FilesRegulationsToolStripMenuItem.Checked = False

    End Sub

End Class
