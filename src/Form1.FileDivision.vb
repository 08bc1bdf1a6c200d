' Splits a chosen .txt or .rtf file into numbered pieces of a set number of lines and writes each
' piece as an HTML page built from a template file; for RTF input it also saves .rtf, ht.rtf and
' .txt copies. Dialogs and input boxes gather the settings, then a loop uses newline positions in
' the plain text to find where each piece ends. Each piece is cut from RichTextBox2 by selection,
' or from the text by Mid, then reshaped in RichTextBox1. State carried across iterations: endFile
' is where the next piece begins, subjectList records an unclosed <ru> block, and ekler collects
' per-piece results written to _Ekler.txt at the end. A line count of zero or less instead turns
' bold markup into colour switches and saves Degisen.rtf.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub fileDivision()
        Dim pieceText As String
        ' 1-based position of the line feed that ends the current piece, which is also the 0-based
        ' start of the next piece; 0 means the piece runs to the end of the text and stops the
        ' main loop.
        Dim endFile As Long
        Dim lastFileNumber As String = ""
        ' Gathers one entry per RTF piece; only the RTF path adds to it, so for .txt input the
        ' _Ekler.txt file is not written.
        Dim ekler As String
        Dim TXTfileExtension As String = ""

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim directoryName2, directoryPath As String
            Dim pos1, pos2, lineEnd As Long
            ' The reply is converted to Integer; a value of zero or less selects the
            ' bold-to-colour branch instead of splitting.
            Dim lineNumber As Integer = InputBox("Line numbers for each file", "Line Numbers", 50)
            ' LastIndexOf is 0-based and Mid is 1-based, so +2 starts just after the last
            ' backslash: for "C:\d\book.rtf" it gives "book.rtf", and the next line trims it to
            ' "book".
            directoryName2 = Mid(OpenFileDialog1.FileName, OpenFileDialog1.FileName.LastIndexOf("\") + 2)
            directoryName2 = Mid(directoryName2, 1, directoryName2.LastIndexOf("."))
            directoryName2 = InputBox("Directory name for the files", "Directory Name", directoryName2)
            ' Folder beside the source file, e.g. "C:\d\book"; every output file goes there and is
            ' named after the folder.
            directoryPath = Mid(OpenFileDialog1.FileName, 1, OpenFileDialog1.FileName.LastIndexOf("\")) + "\" + directoryName2
            If My.Computer.FileSystem.DirectoryExists(directoryPath) = False Then My.Computer.FileSystem.CreateDirectory(directoryPath)

            Dim fileNumber, subjectList As Integer
            Dim changes1, markerTemplate, alignment As String
            With RichTextBox1
                ' The test is case-insensitive and matches ".rtf" anywhere in the path; ".rtf" is
                ' checked before ".txt".
                If InStr(OpenFileDialog1.FileName, ".rtf", CompareMethod.Text) > 0 Then
                    TXTfileExtension = ".rtf"
                    ' RichTextBox1 takes TextBox2's place on screen; the source is loaded into
                    ' RichTextBox2 and each piece is rebuilt in RichTextBox1.
                    RichTextBox1.Width = TextBox2.Width
                    RichTextBox1.Height = TextBox2.Height
                    TextBox2.Visible = False
                    RichTextBox1.Visible = True
                    RichTextBox2.LoadFile(OpenFileDialog1.FileName, RichTextBoxStreamType.RichText)
                ElseIf InStr(OpenFileDialog1.FileName, ".txt", CompareMethod.Text) > 0 Then
                    TXTfileExtension = ".txt"
                    TextBox2.Text = My.Computer.FileSystem.ReadAllText(OpenFileDialog1.FileName)
                Else
                    MsgBox("File extension is not .rtf and .txt!")
                    Return
                End If
                ' Offsets are counted in plain text, so the RichTextBox2 selection positions later
                ' line up with them.
                If TXTfileExtension <> ".txt" Then changes1 = RichTextBox2.Text Else changes1 = TextBox2.Text

                Application.DoEvents()
                pos2 = 0
                pos1 = 0
                subjectList = 0
                ekler = ""
                fileNumber = InputBox("Beginning File Name Number", "Beginning Number", 1)
                ' Decremented because the loop increments before each piece is named.
                fileNumber = fileNumber - 1

                If lineNumber > 0 Then

                    Do
                        fileNumber = fileNumber + 1
                        lastFileNumber = Nothing
                        ' Pads to three digits, e.g. 7 becomes "007"; zero or negative matches no
                        ' case, so the name gets no number.
                        Select Case fileNumber
                            Case 1 To 9
                                lastFileNumber = "00" & fileNumber
                            Case 10 To 99
                                lastFileNumber = "0" & fileNumber
                            Case 100 To 999
                                lastFileNumber = fileNumber
                            Case Is > 999
                                lastFileNumber = "000"
                                MsgBox("File number larger than 999")
                        End Select
                        Application.DoEvents()

                        ' pos2 is the 0-based start of this piece: the character after the
                        ' previous piece's line feed.
                        If endFile > 0 Then pos2 = endFile Else pos2 = 0
                        For pos1 = 1 To lineNumber
                            If endFile < changes1.Length Then
                                ' Finds the next line feed after the current end; repeated
                                ' lineNumber times, this moves endFile forward one line at a time.
                                lineEnd = InStr(endFile + 1, changes1, vbLf, CompareMethod.Text)
                            Else
                                lineEnd = 0
                                ' Nothing is left to cut, so the loop ends without writing an
                                ' empty piece.
                                If pos1 = 1 Then Exit Do
                            End If
                            ' Example: "a\nb\nc\n" with 2 lines per piece gives endFile 2, then 4,
                            ' so the first piece is "a\nb\n". For the second, endFile reaches 6
                            ' (the text length), the next pass yields 0, and "c\n" runs to the
                            ' end.
                            If lineEnd > endFile Then endFile = lineEnd Else endFile = 0
                            If lineEnd <= 0 Then
                                MsgBox("End of File!")
                                Exit For
                            End If
                        Next
                        If endFile > 0 Then
                            ' A "#Bölüm;" marker in the piece cuts it short at the end of the
                            ' marker's line. If no line feed follows the marker, endFile becomes 0
                            ' and the piece runs to the end.
                            If InStr(Mid(changes1, pos2 + 1, endFile - pos2), "#Bölüm;", CompareMethod.Text) > 0 Then
                                endFile = InStr(pos2 + 1, changes1, "#Bölüm;", CompareMethod.Text)
                                endFile = InStr(endFile, changes1, vbLf, CompareMethod.Text)
                            End If
                        Else
                            If InStr(Mid(changes1, pos2 + 1), "#Bölüm;", CompareMethod.Text) > 0 Then
                                endFile = InStr(pos2 + 1, changes1, "#Bölüm;", CompareMethod.Text)
                                endFile = InStr(endFile, changes1, vbLf, CompareMethod.Text)
                            End If
                        End If

                        If TXTfileExtension <> ".txt" Then
                            ' Mono empties a selection whose new start plus the old length runs past the end.
                            RichTextBox2.SelectionLength = 0
                            ' If the selection cannot be set, the rest of the text becomes the
                            ' last piece and endFile 0 ends the loop.
                            Try
                                If endFile > 0 Then
                                    RichTextBox2.SelectionStart = pos2
                                    RichTextBox2.SelectionLength = (endFile - pos2)
                                Else
                                    RichTextBox2.SelectionStart = pos2
                                    RichTextBox2.SelectionLength = changes1.Length - pos2
                                End If
                            Catch ex As Exception
                                endFile = 0
                                RichTextBox2.SelectionStart = pos2
                                RichTextBox2.SelectionLength = changes1.Length - pos2
                            End Try
                            Application.DoEvents()

                            pieceText = RichTextBox2.SelectedRtf
                            ' <ru> tags are swapped to brackets while every other angle bracket is
                            ' escaped as an HTML entity, then restored, so only the ru tags
                            ' survive as markup.
                            pieceText = pieceText.Replace("<ru>", "[ru]")
                            pieceText = pieceText.Replace("</ru>", "[/ru]")
                            pieceText = pieceText.Replace("<", "&lt;")
                            pieceText = pieceText.Replace(">", "&gt;")
                            pieceText = pieceText.Replace("[ru]", "<ru>")
                            pieceText = pieceText.Replace("[/ru]", "</ru>")
                            ' Removes only the first section marker, matched in its RTF-escaped
                            ' form as it appears in SelectedRtf.
                            pieceText = Replace(pieceText, "#B\'f6l\'fcm;", "", 1, 1)
                            ' With targets RichTextBox1, so the piece is loaded there and saved as
                            ' e.g. "book007.rtf".
                            .Rtf = pieceText
                            Application.DoEvents()
                            RichTextBox1.SaveFile(directoryPath & "\" & directoryName2 & lastFileNumber & ".rtf", RichTextBoxStreamType.RichText)

                            ' Three blank lines separate entries; each entry is the piece number
                            ' and the return value of fileDivision_richRegulation for that piece's
                            ' base name.
                            ekler = ekler & vbCrLf & vbCrLf & vbCrLf & lastFileNumber & ": " & fileDivision_richRegulation(directoryName2 & lastFileNumber)

                            ' Reread from the control so the tag searches below run on the RTF as
                            ' RichTextBox1 stored it.
                            pieceText = .Rtf
                            '***<ru></ru> etiketleri kontrolü
                            If (subjectList And -1) <> 0 Then
                                pos1 = InStr(pieceText, "<ru>", CompareMethod.Text) ' ru Etiketlerinin Başlangıcı
                                If pos1 > 0 Then
                                    pos2 = InStr(pieceText, "</ru>", CompareMethod.Text) ' ru Etiketlerinin Sonu
                                    If pos2 > 0 Then
                                        If pos2 < pos1 Then
                                            pos2 = pieceText.IndexOf("\pard", 0)
                                            pieceText = pieceText.Substring(0, pos2) & "<ru>" & pieceText.Substring(pos2)
                                        End If
                                    End If
                                Else
                                    pos2 = pieceText.IndexOf("\pard", 0)
                                    pieceText = pieceText.Substring(0, pos2) & "<ru>" & pieceText.Substring(pos2)
                                End If
                            End If

                            pos2 = InStrRev(pieceText, "</ru>", -1, CompareMethod.Text)
                            pos1 = InStrRev(pieceText, "<ru>", -1, CompareMethod.Text)
                            ' The last <ru> is still open, or there is <ru> with no </ru>, so
                            ' </ru> is inserted before the last \par. Bit 2 tells the next piece
                            ' to reopen the block.
                            If (pos2 < pos1 And pos2 > 0 And pos1 > 0) Or (pos1 > 0 And pos2 = 0) Then
                                pos2 = InStrRev(pieceText, "\par", -1, CompareMethod.Binary)
                                pieceText = Mid(pieceText, 1, pos2 - 1) & "</ru>" & Mid(pieceText, pos2)
                                If (subjectList And 2) = 0 Then subjectList = subjectList + 2
                            ElseIf pos1 = 0 And pos2 > 0 Then
                                ' A closing tag with no opening one in this piece is only
                                ' reported; the text is left unchanged.
                                MsgBox("There is problem with <ru></ru> matching at n number = " & fileNumber)
                            Else
                                ' Every block in this piece is closed, so the next piece must not
                                ' get an opening <ru>.
                                If (subjectList And 2) = 2 Then subjectList = subjectList - 2
                            End If
                            '***<ru></ru> etiketleri kontrolü bitti

                            '*****Start Allignments*****
                            If InStr(pieceText, "\pard\q", CompareMethod.Text) > 0 Then
                                ' IndexOf is 0-based; pos1 is made 1-based two lines below, so Mid
                                ' can insert the opening div just before "\pard".
                                pos1 = pieceText.IndexOf(("\pard\q"))
                                ' The three characters after "\pard", e.g. "\qc" from "\pard\qc".
                                alignment = pieceText.Substring(pieceText.IndexOf(("\pard\q")) + "\pard".Length, 3) 'qc, qr, ql, qj
                                pos1 = pos1 + 1
                                pos2 = 1
                                ' Opens a div for the first paragraph with one of the four known
                                ' alignment codes; other "\pard\q" matches are skipped.
                                Do While pos2 = 1
                                    Select Case alignment
                                        Case "\qc"
                                            pieceText = Mid(pieceText, 1, pos1 - 1) & "<div align=center>" & Mid(pieceText, pos1)
                                            pos1 = pos1 + "<div align=center>".Length
                                            pos2 = 0
                                        Case "\qr"
                                            pieceText = Mid(pieceText, 1, pos1 - 1) & "<div align=right>" & Mid(pieceText, pos1)
                                            pos1 = pos1 + "<div align=right>".Length
                                            pos2 = 0
                                        Case "\ql"
                                            pieceText = Mid(pieceText, 1, pos1 - 1) & "<div align=left>" & Mid(pieceText, pos1)
                                            pos1 = pos1 + "<div align=left>".Length
                                            pos2 = 0
                                        Case "\qj"
                                            pieceText = Mid(pieceText, 1, pos1 - 1) & "<div align=justify>" & Mid(pieceText, pos1)
                                            pos1 = pos1 + "<div align=justify>".Length
                                            pos2 = 0
                                        Case Else
                                            pos1 = InStr(pos1 + 1, pieceText, "\pard\q", CompareMethod.Text)
                                            If pos1 > 0 Then
                                                alignment = Mid(pieceText, pos1 + "\pard".Length, 3)
                                                pos2 = 1
                                            Else
                                                pos2 = 0
                                            End If
                                    End Select
                                Loop
                                ' Walks every later "\pard". A change of alignment closes the div
                                ' and opens a new one; a "\pard " with no alignment only closes
                                ' it. A repeat of the current alignment is skipped.
                                pos1 = InStr(pos1 + 1, pieceText, "\pard", CompareMethod.Text)
                                Do While pos1 > 0
                                    If Mid(pieceText, pos1 + "\pard".Length, 3) = alignment Then
                                        pos1 = InStr(pos1 + 1, pieceText, "\pard", CompareMethod.Text)
                                    ElseIf Mid(pieceText, pos1 + "\pard".Length, 3) = "\qr" Then
                                        pieceText = Mid(pieceText, 1, pos1 - 1) & "</div><div align=right>" & Mid(pieceText, pos1)
                                        pos1 = InStr(pos1 + "</div><div align=right>".Length + 1, pieceText, "\pard", CompareMethod.Text)
                                        alignment = "\qr"
                                    ElseIf Mid(pieceText, pos1 + "\pard".Length, 3) = "\ql" Then
                                        pieceText = Mid(pieceText, 1, pos1 - 1) & "</div><div align=left>" & Mid(pieceText, pos1)
                                        pos1 = InStr(pos1 + "</div><div align=left>".Length + 1, pieceText, "\pard", CompareMethod.Text)
                                        alignment = "\ql"
                                    ElseIf Mid(pieceText, pos1 + "\pard".Length, 3) = "\qc" Then
                                        pieceText = Mid(pieceText, 1, pos1 - 1) & "</div><div align=center>" & Mid(pieceText, pos1)
                                        pos1 = InStr(pos1 + "</div><div align=center>".Length + 1, pieceText, "\pard", CompareMethod.Text)
                                        alignment = "\qc"
                                    ElseIf Mid(pieceText, pos1 + "\pard".Length, 3) = "\qj" Then
                                        pieceText = Mid(pieceText, 1, pos1 - 1) & "</div><div align=justify>" & Mid(pieceText, pos1)
                                        pos1 = InStr(pos1 + "</div><div align=justify>".Length + 1, pieceText, "\pard", CompareMethod.Text)
                                        alignment = "\qj"
                                    ElseIf Mid(pieceText, pos1 + "\pard".Length, 1) = " " Then
                                        pieceText = Mid(pieceText, 1, pos1 - 1) & "</div>" & Mid(pieceText, pos1)
                                        pos1 = InStr(pos1 + "</div>".Length + 1, pieceText, "\pard", CompareMethod.Text)
                                        alignment = " "
                                    Else
                                        pos1 = InStr(pos1 + 1, pieceText, "\pard", CompareMethod.Text)
                                    End If
                                Loop
                                ' The last div is still open unless the final switch was to an
                                ' unaligned paragraph, so it is closed before the last "\par".
                                If alignment <> " " Then
                                    pos2 = InStrRev(pieceText, "\par", -1, CompareMethod.Binary)
                                    pieceText = Mid(pieceText, 1, pos2 - 1) & "</div>" & Mid(pieceText, pos2)
                                End If
                            End If
                            '*****End Allignments*****
                            .Rtf = pieceText
                            ' ru tags become HTML comments, which keeps them in the page as
                            ' markers without being rendered as tags.
                            .Rtf = .Rtf.Replace("<ru>", "<!--ru-->")
                            .Rtf = .Rtf.Replace("</ru>", "<!--/ru-->")
                            ' Same piece saved twice: as RTF with the "ht" suffix, and as Unicode
                            ' plain text.
                            RichTextBox1.SaveFile(directoryPath & "\" & directoryName2 & lastFileNumber & "ht.rtf", RichTextBoxStreamType.RichText)
                            RichTextBox1.SaveFile(directoryPath & "\" & directoryName2 & lastFileNumber & ".txt", RichTextBoxStreamType.UnicodePlainText)

                        Else 'If TXTfileExtension <> ".txt" Then
                            Try
                                If endFile > 0 Then
                                    ' Same range as the RTF selection: pos2 + 1 is 1-based, and
                                    ' the length reaches the line feed at endFile, inclusive.
                                    pieceText = Mid(changes1, pos2 + 1, (endFile - pos2))
                                Else
                                    pieceText = Mid(changes1, pos2 + 1, changes1.Length - pos2)
                                End If
                            Catch ex As Exception
                                endFile = 0
                                pieceText = Mid(changes1, pos2 + 1, changes1.Length - pos2)
                            End Try
                            Application.DoEvents()
                            ' Plain-text pieces get only the marker removed, with no escaping or
                            ' div/ru handling.
                            pieceText = Replace(pieceText, "#Bölüm;", "", 1, 1)
                        End If 'If TXTfileExtension <> ".txt" Then
                        Application.DoEvents()
                        ' The plain text of RichTextBox1 becomes the page body; the div tags and
                        ' entities added above are literal characters in it, so they act as HTML
                        ' in the page.
                        If TXTfileExtension <> ".txt" Then pieceText = RichTextBox1.Text

                        ' LinklersUAT is called only when the template file is absent from the
                        ' startup folder.
                        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\HyperMarkerLanguage.txt") = False Then LinklersUAT("MarkerLanguage")
                        markerTemplate = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\HyperMarkerLanguage.txt")
                        ' Only the first "&Gövde;" receives the body and only the first "&Başlik;"
                        ' receives the folder name, both matched case-insensitively.
                        pieceText = Replace(markerTemplate, "&Gövde;", pieceText, 1, 1, CompareMethod.Text)
                        pieceText = Replace(pieceText, "&Başlik;", directoryName2, 1, 1, CompareMethod.Text)
                        ' Overwrites e.g. "book007.html"; TextBox1 then shows the number of the
                        ' piece just written.
                        My.Computer.FileSystem.WriteAllText(directoryPath & "\" & directoryName2 & lastFileNumber & ".html", pieceText, False)
                        TextBox1.Text = lastFileNumber
                        Application.DoEvents()
                    Loop While endFile > 0
                Else 'If lineNumber > 0 Then
                    ' RichTextBox2 is loaded only for .rtf input, so for .txt this reads whatever
                    ' it already holds.
                    changes1 = RichTextBox2.Rtf
                    ' \b0 must be replaced before \b. Otherwise "\b0" would become "^\cf10". A control
                    ' word ends in a space or a backslash, so words such as "\blue" stay as they are.
                    changes1 = Replace(changes1, "\b0", "^\cf0", 1, -1, CompareMethod.Text)
                    changes1 = Replace(changes1, "\b ", "^\cf1 ", 1, -1, CompareMethod.Text)
                    changes1 = Replace(changes1, "\b\", "^\cf1\", 1, -1, CompareMethod.Text)
                    ' Each bold toggle becomes a literal "^" plus a switch between colour-table
                    ' entries 0 and 1; the loaded result is saved as Degisen.rtf in the output
                    ' folder.
                    RichTextBox1.Rtf = changes1
                    pieceText = Me.RichTextBox1.Text
                    Me.RichTextBox1.SaveFile(directoryPath & "\Degisen.rtf", RichTextBoxStreamType.RichText)

                End If 'If lineNumber > 0 Then

                ' Yes overwrites _Ekler.txt with this run's entries; No appends them to the
                ' existing file.
                changes1 = MsgBox("Ekler dosyası yenilensin mi?", MsgBoxStyle.YesNo)
                If changes1 = MsgBoxResult.Yes Then
                    If ekler <> "" Then My.Computer.FileSystem.WriteAllText(directoryPath & "\" & directoryName2 & "_Ekler.txt", ekler, False)
                Else
                    If ekler <> "" Then My.Computer.FileSystem.WriteAllText(directoryPath & "\" & directoryName2 & "_Ekler.txt", ekler, True)
                End If

                If TXTfileExtension <> ".txt" Then
                    ' RichTextBox1 separates lines with LF alone, so they are widened to CRLF for
                    ' TextBox2 before it is shown again.
                    TextBox2.Text = Replace(RichTextBox1.Text, vbLf, vbCrLf)
                    RichTextBox1.Visible = False
                    TextBox2.Visible = True
                Else
                    ' For .txt input this is the last HTML page written, or the converted text
                    ' from the other branch.
                    TextBox2.Text = pieceText
                End If
            End With
        End If
        pieceText = ""
    End Sub

End Class
