' Converts the RTF of RichTextBox1 into mixed RTF and HTML by putting HTML tags next to RTF
' control words, and lists picture sizes along the way. It also runs a text search whose hits are
' saved as fixed-length records in a file beside the executable. fileDivision_richRegulation
' inserts the tags and calls fileDivision_richRegulation_color once per colour entry; that
' function uses convertHeksa to build a six-digit hex colour. proSearch scans TextBox1 or
' TextBox2, writes every hit to arama.txt and selects the first one. proSearch12 then reads the
' next record, recovering the current occurrence number from Label1's text, so it relies on
' proSearch having written both the file and the label first.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns a text that lists each picture's size words and their sizes in points. It also
    ''' writes the tagged string back to RichTextBox1.Rtf and shows the result in TextBox1. Tags are
    ''' added beside the RTF control words and never replace them, so later steps can still search
    ''' for "\par", "\picwgoal" or "\cf". Every Replace and InStr here compares as text, so case is
    ''' ignored.
    ''' </summary>
    Private Function fileDivision_richRegulation(ByVal klasör As String)
        Dim repStr As String
        Dim bold1, bold2, j, renk1 As Integer
        Dim renkstr, resimEnWidth, resimEnHeight, resimstring As String
        Dim colorsayı As String
        Dim ilkayıt As Integer

        With RichTextBox1

            repStr = .Rtf

            bold1 = InStr(repStr, "\b0", CompareMethod.Text)        'Bold
            bold2 = InStr(repStr, "\b\", CompareMethod.Text)
            If bold2 > bold1 Then
            End If
            ' "\b0 " does not contain "\b " because a 0 follows the b, so opening and closing bold
            ' marks do not collide.
            repStr = Replace(repStr, "\b ", "\b <b>", 1, -1, CompareMethod.Text)
            repStr = Replace(repStr, "\b0 ", "\b0 </b>", 1, -1, CompareMethod.Text)
            If InStr(.Rtf, "\b\", CompareMethod.Text) > 0 Then
                repStr = Replace(repStr, "\b\", "\b<b>\", 1, -1, CompareMethod.Text)
            End If
            repStr = Replace(repStr, "\b0\", "\b0</b>\", 1, -1, CompareMethod.Text)


            repStr = Replace(repStr, "\i ", "\i <i>", 1, -1, CompareMethod.Text)        'Italic
            repStr = Replace(repStr, "\i\", "\i<i>\", 1, -1, CompareMethod.Text)
            ' Unlike bold and underline, "\i0" is matched with no delimiter after it, and " </i>"
            ' is added straight after it whatever follows.
            repStr = Replace(repStr, "\i0", "\i0 </i>", 1, -1, CompareMethod.Text)

            repStr = Replace(repStr, "\ul ", "\ul <u>", 1, -1, CompareMethod.Text)  'underline
            repStr = Replace(repStr, "\ul\", "\ul<u>\", 1, -1, CompareMethod.Text)
            repStr = Replace(repStr, "\ulnone", "\ulnone</u>", 1, -1, CompareMethod.Text)

            ' Only "\par" directly followed by a carriage return gets a break, so "\pard" and
            ' other words beginning with "\par" are left unchanged here.
            repStr = Replace(repStr, "\par" & vbCr, "<br>\par" & vbCr, 1, -1, CompareMethod.Text) '<br> regulation
            repStr = Replace(repStr, "\line", "<br>\line", 1, -1, CompareMethod.Text)

            ' Each table row start gets two breaks before it and each row end gets one.
            repStr = Replace(repStr, "\trowd", "<br><br>\trowd", 1, -1, CompareMethod.Text)
            ' "\cellx" in the row header is not a cell end, so only "\cell" ending in a space or
            ' backslash is taken.
            repStr = Replace(repStr, "\cell ", "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;\cell ", 1, -1, CompareMethod.Text)
            repStr = Replace(repStr, "\cell\", "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;\cell\", 1, -1, CompareMethod.Text)
            repStr = Replace(repStr, "\row", "<br>\row", 1, -1, CompareMethod.Text)

            ' Every picture group gets a "RESIM" marker and an img tag whose file name ends in the
            ' literal "_sayı", which the loop below replaces with a number.
            repStr = Replace(repStr, "{\pict\", "RESIM<img src=""../resimler/" & klasör & "_sayı.jpg"" />{\pict\", 1, -1, CompareMethod.Text) '_sayı

            ' Replaces each "_sayı" in order with a running number, zero-padded to two digits
            ' below 10. For example, the third picture for folder "a" becomes
            ' "../resimler/a03.jpg", and the twelfth becomes "a12.jpg". The next search starts
            ' five characters past the hit, which is already beyond the number just inserted.
            renk1 = InStr(repStr, "_sayı", CompareMethod.Text)
            j = 0
            While renk1 > 0
                j = j + 1
                If j < 10 Then
                    repStr = Mid(repStr, 1, renk1 - 1) & "0" & j & Mid(repStr, renk1 + "_sayı".Length)
                Else
                    repStr = Mid(repStr, 1, renk1 - 1) & j & Mid(repStr, renk1 + "_sayı".Length)
                End If
                renk1 = InStr(renk1 + 5, repStr, "_sayı", CompareMethod.Text)
            End While

            ' Each tab word becomes two non-breaking spaces. The trailing comment on that line
            ' does not describe this step.
            repStr = Replace(repStr, "\tab", "&nbsp;&nbsp;", 1, -1, CompareMethod.Text) '<br> regulation

            ' Leading spaces on the line after each "\par" become "&nbsp;" so they survive in
            ' HTML. The check sits six past the backslash, just after "\par" and its line break.
            ' Each replaced space is six characters long, so the next check moves six on. Example:
            ' "\par", line break, then "  x" becomes "&nbsp;&nbsp;x".
            renk1 = InStr(repStr, "\par", CompareMethod.Text)
            bold1 = 0
            While renk1 > 0
                bold1 = renk1 + 6
                If repStr.Substring(bold1 - 1, 1) = " " Then
                Else
                    bold1 = 0
                End If

                While bold1 > 0
                    repStr = Mid(repStr, 1, bold1 - 1) & "&nbsp;" & Mid(repStr, bold1 + 1)
                    bold1 = bold1 + 6
                    Try
                        If repStr.Substring(bold1 - 1, 1) = " " Then
                        Else
                            bold1 = 0
                        End If
                    Catch ex As Exception
                        ' Substring throws when the check position runs past the end of the
                        ' string; the message is shown and this line's leading-space scan stops.
                        MsgBox("error &nbsp;")
                        bold1 = 0
                    End Try
                End While

                ' The next "\par" is searched from one past the previous hit; a hit at or beyond
                ' the last position ends the loop.
                renk1 = InStr(renk1 + 1, repStr, "\par", CompareMethod.Text)
                If renk1 >= repStr.Length Then
                    renk1 = 0
                End If
            End While

            ' Builds the return text. The first 30 characters from each "\picwgoal" are cut at the
            ' first space and split on backslashes. Part 1 is read as the width word and part 2 as
            ' the height word, and digits from the ninth character on are divided by 20 to turn
            ' twips into points. Example: "\picwgoal2880\pichgoal1440" gives W=144pt H=72pt.
            renk1 = InStr(repStr, "\picwgoal", CompareMethod.Text) 'resim için
            resimstring = ""
            While renk1 > 0
                Try
                    renkstr = Mid(repStr, renk1, 30).Split(" ")(0)
                    resimEnWidth = renkstr.Split("\")(1)
                    resimEnHeight = renkstr.Split("\")(2)
                    resimEnWidth = Mid(resimEnWidth, 9) / 20
                    resimEnHeight = Mid(resimEnHeight.Split(" ")(0), 9) / 20
                    resimstring = resimstring & vbCrLf & vbCrLf & renkstr & vbCrLf & "W=" & resimEnWidth & "pt H=" & resimEnHeight & "pt"
                Catch
                    ' If parsing fails, for example when there are too few parts or the digits are
                    ' not numeric, the raw 30 characters are listed instead.
                    resimstring = resimstring & vbCrLf & vbCrLf & Mid(repStr, renk1, 30)
                End Try
                ' The next search starts 33 characters on, past the size words just read.
                renk1 = InStr(renk1 + 33, repStr, "\picwgoal", CompareMethod.Text)
            End While

            ilkayıt = 0
            ' Colour tags are added only when the colour table opens with an empty first entry, so
            ' table entry N matches control word "\cfN".
            If InStr(repStr, "{\colortbl ;", CompareMethod.Text) > 0 Then
                ' The loop above always exits with renk1 at 0, so this count of "\red" starts at
                ' the beginning of the string and is taken as the number of colour entries.
                renk1 = InStr(renk1 + 1, repStr, "\red", CompareMethod.Text)
                bold1 = 0
                While renk1 > 0
                    bold1 = bold1 + 1
                    renk1 = InStr(renk1 + 1, repStr, "\red", CompareMethod.Text)
                End While
                If bold1 > 0 Then
                    bold2 = InStr(repStr, "cf0", CompareMethod.Text)
                    If bold2 > 0 Then
                        ' The default colour "\cf0" is shown as black.
                        repStr = Replace(repStr, "\cf0", "\cf0 <font color=""#000000"" />", 1, -1, CompareMethod.Text)
                    End If
                    ilkayıt = 0
                    For bold2 = 1 To bold1
                        ' Gets entry bold2 as hex. The index of a pure red entry "FF0000" is
                        ' remembered; if there are several, the last one wins.
                        colorsayı = fileDivision_richRegulation_color(repStr, bold2)
                        If colorsayı = "FF0000" Then ilkayıt = bold2
                        ' The control word ends in a space or a backslash, so "\cf1" does not take
                        ' "\cf10". Every use of the colour then reads "\cfN <font".
                        repStr = Replace(repStr, "\cf" & bold2 & " ", "\cf" & bold2 & " <font color=""#" & colorsayı & """ /> ", 1, -1, CompareMethod.Text)
                        repStr = Replace(repStr, "\cf" & bold2 & "\", "\cf" & bold2 & " <font color=""#" & colorsayı & """ />\", 1, -1, CompareMethod.Text)
                    Next
                Else
                    MsgBox("Color can not be found!")
                End If

                ' Text in the red colour is wrapped as "<ru>" before each "\cfN " of the red
                ' index, and "</ru>" before the next "\cf" of any index.
                If ilkayıt > 0 Then
                    repStr = Replace(repStr, "\cf" & ilkayıt & " ", "<ru>" & "\cf" & ilkayıt & " ", 1, -1, CompareMethod.Text)
                    ' Lets the form process pending messages during the long string work.
                    Application.DoEvents()
                    bold1 = InStr(repStr, "\cf" & ilkayıt & " ", CompareMethod.Text)
                    While bold1 > 0
                        bold1 = InStr(bold1 + 1, repStr, "\cf", CompareMethod.Text)
                        If bold1 > 0 Then
                            repStr = Mid(repStr, 1, bold1 - 1) & "</ru>" & Mid(repStr, bold1)
                            ' The search for the next red run starts after the "</ru>" just
                            ' inserted, so the same run is not tagged twice.
                            bold1 = InStr(bold1 + 1 + Len("</ru>"), repStr, "\cf" & ilkayıt & " ", CompareMethod.Text)
                        End If
                    End While
                End If
            End If

            ' The tags sit outside control words, so once the control parses this string they
            ' appear as ordinary text.
            .Rtf = repStr

            repStr = ""
            If True Then
                ' TextBox1 receives the RTF that the control produces after parsing, not repStr,
                ' which has just been cleared.
                TextBox1.Text = .Rtf
            End If

            Return resimstring
        End With
    End Function

    ''' <summary>
    ''' Converts a decimal string from 0 to 255 into two hex digits. The high digit comes from
    ''' integer division by 16 and the low digit from Mod 16, with 10 to 15 shown as A to F.
    ''' Example: "200" gives 12 and 8, so the result is "C8"; "0" gives "00".
    ''' </summary>
    Private Function convertHeksa(ByVal aString As String)
        Dim aStr, bStr As String
        Dim a, b As Integer
        a = CInt(aString) \ 16
        Select Case a
            Case 10 : aStr = "A"
            Case 11 : aStr = "B"
            Case 12 : aStr = "C"
            Case 13 : aStr = "D"
            Case 14 : aStr = "E"
            Case 15 : aStr = "F"
            Case Else : aStr = a
        End Select
        b = CInt(aString) Mod 16
        Select Case b
            Case 10 : bStr = "A"
            Case 11 : bStr = "B"
            Case 12 : bStr = "C"
            Case 13 : bStr = "D"
            Case 14 : bStr = "E"
            Case 15 : bStr = "F"
            Case Else : bStr = b
        End Select

        aString = aStr & bStr
        Return aString
    End Function

    ''' <summary>
    ''' Finds the sayı-th "\red" by repeated InStr and cuts that entry up to the next ";". It then
    ''' reads the numbers between "red" and the next backslash, "green" and the next backslash, and
    ''' "blue" and the ";". Example: "\red255\green0\blue0;" gives "FF0000".
    ''' </summary>
    Private Function fileDivision_richRegulation_color(ByVal aString As String, ByVal sayı As Integer)
        Dim i, j As Integer
        Dim renk, renkstring, renkGreen, renkBlue As String
        For i = 1 To sayı
            j = InStr(j + 1, aString, "\red", CompareMethod.Text)
        Next

        ' When fewer than sayı "\red" words exist, "0" is returned and then used as the colour
        ' value.
        If j = 0 Then
            MsgBox("Color can not be found!" & vbCrLf & Mid(aString, 1) & vbCrLf & Mid(aString, 1))
            Return "0"
        End If

        renkstring = Mid(aString, j, InStr(j, aString, ";", CompareMethod.Text) - j + 1)
        renk = Mid(renkstring, InStr(renkstring, "red", CompareMethod.Text) + 3, InStr(InStr(renkstring, "red", CompareMethod.Text), renkstring, "\", CompareMethod.Text) - InStr(renkstring, "red", CompareMethod.Text) - 3)
        renk = convertHeksa(renk)
        renkGreen = Mid(renkstring, InStr(renkstring, "green", CompareMethod.Text) + 5, InStr(InStr(renkstring, "green", CompareMethod.Text), renkstring, "\", CompareMethod.Text) - InStr(renkstring, "green", CompareMethod.Text) - 5)
        renkGreen = convertHeksa(renkGreen)
        renkBlue = Mid(renkstring, InStr(renkstring, "blue", CompareMethod.Text) + 4, InStr(InStr(renkstring, "blue", CompareMethod.Text), renkstring, ";", CompareMethod.Text) - InStr(renkstring, "blue", CompareMethod.Text) - 4)
        renkBlue = convertHeksa(renkBlue)
        Application.DoEvents()
        renkstring = renk & renkGreen & renkBlue
        Return renkstring
    End Function


    ''' <summary>
    ''' box 1 searches TextBox1 and any other value searches TextBox2. When kelime is Nothing, the
    ''' user is asked for the word. Each hit's box, 0-based start, length and word go into arama.txt
    ''' as one record, using 1-based record numbers.
    ''' </summary>
    Private Sub proSearch(ByVal box As Integer, ByVal kelime As String)
        Dim search_, save As search 'public degişken access yaratır, dim private gibi sadece aynı modülde kullanılabilir
        Dim i, l As Long
        Dim m As Integer
        Dim metin As String
        Dim arananKelime As String


        On Error GoTo yok
        search_.aranan = Nothing 'string nothing veya vbnullstring kullanılmalı, ikisi de aynı zaten
        If kelime = Nothing Then
            arananKelime = InputBox("Enter search word", "Search") 'en üstte Imports Microsoft.VisualBasic.Devices kullanılmadan yapılmış hali
        Else
            arananKelime = kelime
        End If

        If Len(arananKelime) < 1 Then
            MsgBox("No entry!")
            Exit Sub
        End If
        ' The old results file is deleted first so hits from an earlier search cannot stay behind
        ' in higher record numbers.
        If Dir(Application.StartupPath & "\arama.txt") <> Nothing Then
            Kill(Application.StartupPath & "\arama.txt")
        End If
        ' File number 6 is opened for random access with 91-byte records; proSearch12 reopens it
        ' with the same number and length.
        FileOpen(6, Application.StartupPath & "\arama.txt", OpenMode.Random, , , 91)

        If box = 1 Then
            metin = TextBox1.Text
        Else
            metin = TextBox2.Text
        End If
        Dim text2 As String
        l = 1
        m = 0
        ' Every start position is tested, so overlapping hits all count. Example: "aa" in "aaa"
        ' gives hits at indexes 0 and 1.
        For i = l To Len(metin) - Len(arananKelime) + 1
            text2 = Mid(metin, i, Len(arananKelime))
            If StrComp(Trim(text2), Trim(arananKelime), CompareMethod.Text) = 0 Then
                If box = 1 Then
                    TextBox1.SelectionStart = i - 1
                    TextBox1.SelectionLength = Len(arananKelime)
                Else
                    TextBox2.SelectionStart = i - 1
                    TextBox2.SelectionLength = Len(arananKelime)
                End If
                search_.textbox = box
                search_.başlangıç = i - 1
                search_.uzunluk = Len(arananKelime)
                search_.aranan = arananKelime
                m = m + 1
                FilePut(6, search_, m)
            End If
        Next i
        ' With no hits, a message is shown, the file is closed and the selection is left as it
        ' was.
        If m = 0 Then
            MsgBox("benzer kayıt bulunmadı")
            FileClose(6)
            Exit Sub
        Else
            If m > 1 Then MsgBox("Totaly " & m & " '" & arananKelime & "' search word found")

            ' Record 1 is read back so that the first hit is the one selected and reported below.
            FileGet(6, search_, 1)
        End If
        FileClose(6)

        If CheckBox1.Checked = True Then CheckBox1.Checked = False


        If box = 1 Then
            TextBox1.SelectionStart = search_.başlangıç 'Possible Cause: Selection start or selection length must be set to a value between 0 and the length of the text.
            TextBox1.SelectionLength = search_.uzunluk
            ' The label's first line must keep the form "Occurence: N" followed by a carriage
            ' return, because proSearch12 parses N from it. The percentage is start divided by
            ' length times 100, cut off three characters after the point. Example: 1 of 3
            ' characters gives " 33.333". The last line is the pixel position of the caret line's
            ' first character.
            Label1.Text = "Occurence: 1" & vbCrLf & "CharIndex: " & search_.başlangıç & " / " & TextBox1.TextLength & vbCrLf & _
            "Percentage: % " & Mid(Str(search_.başlangıç / TextBox1.TextLength * 100), 1, InStr(Str(search_.başlangıç / TextBox1.TextLength * 100), ".") + 3) & vbCrLf & TextBox1.GetPositionFromCharIndex(TextBox1.GetFirstCharIndexOfCurrentLine).ToString
            TextBox1.ScrollToCaret()
        Else
            TextBox2.SelectionStart = search_.başlangıç
            TextBox2.SelectionLength = search_.uzunluk
            Label1.Text = "Occurence: 1" & vbCrLf & "CharIndex: " & search_.başlangıç & " / " & TextBox2.TextLength & vbCrLf & _
            "Percentage: % " & Mid(Str(search_.başlangıç / TextBox2.TextLength * 100), 1, InStr(Str(search_.başlangıç / TextBox2.TextLength * 100), ".") + 3) & vbCrLf & TextBox2.GetPositionFromCharIndex(TextBox2.GetFirstCharIndexOfCurrentLine).ToString
            TextBox2.ScrollToCaret()
        End If
        If m > 1 Then
            MsgBox("You can see other found search words by Key 'F12' ") '(Form1_KeyDown)
        End If
        Exit Sub
' Any run-time error jumps here, closes the file and reports it.
yok:
        FileClose(6)
        MsgBox("Error at proSearch")
    End Sub


    ''' <summary>
    ''' Steps to the next saved hit. It takes the number after the first ": " in Label1, adds one
    ''' and wraps to 1 when that passes the record count, which is the file length divided by the
    ''' record length. If the label cannot be parsed, sayı stays 0 and record 1 is shown.
    ''' </summary>
    Private Sub proSearch12()
        Dim search_ As search
        Dim sayı As Integer
        Dim kutuNo As String

        search_.aranan = Nothing 'string nothing veya vbnullstring kullanılmalı, ikisi de aynı zaten
        Application.DoEvents()
        FileOpen(6, Application.StartupPath & "\arama.txt", OpenMode.Random, , , 91)

        Try
            sayı = CInt(Mid(Label1.Text, InStr(Label1.Text, ": ") + 2, InStr(Label1.Text, vbCr) - InStr(Label1.Text, ": ") - 2))
        Catch
        End Try

        sayı = sayı + 1
        If sayı > LOF(6) / Len(search_) Then
            sayı = 1
        End If

        FileGet(6, search_, sayı)
        ' The stored box number is compared as the string "1"; any other value goes to TextBox2.
        kutuNo = search_.textbox

        ProgressBar1.Visible = True
        ProgressBar1.Minimum = 0  '//Sets the beginning value for a ProgressBar control.
        ProgressBar1.Value = 1

        If kutuNo = "1" Then
            TextBox1.SelectionStart = 1
            TextBox1.SelectionStart = search_.başlangıç
            TextBox1.SelectionLength = search_.uzunluk
            Label1.Text = "Occurence: " & sayı & vbCrLf & _
            "CharIndex: " & search_.başlangıç & " / " & TextBox1.TextLength & vbCrLf & _
            "Percentage: % " & Mid(Str(search_.başlangıç / TextBox1.TextLength * 100), 1, InStr(Str(search_.başlangıç / TextBox1.TextLength * 100), ".") + 3) & vbCrLf & TextBox1.GetPositionFromCharIndex(TextBox1.GetFirstCharIndexOfCurrentLine).ToString
            ' A hit past the end of a text shortened since the search fills the bar.
            ProgressBar1.Maximum = Math.Max(TextBox1.TextLength - 1, search_.başlangıç)   '//Sets the highest value for a ProgressBar control.
            ' The bar's position shows where the hit lies within the text.
            ProgressBar1.Value = search_.başlangıç
            TextBox1.ScrollToCaret()
        Else
            TextBox2.SelectionStart = search_.başlangıç
            TextBox2.SelectionLength = search_.uzunluk
            Label1.Text = "Occurence: " & sayı & vbCrLf & _
            "CharIndex: " & search_.başlangıç & " / " & TextBox2.TextLength & vbCrLf & _
            "Percentage: % " & Mid(Str(search_.başlangıç / TextBox2.TextLength * 100), 1, InStr(Str(search_.başlangıç / TextBox2.TextLength * 100), ".") + 3) & vbCrLf & TextBox2.GetPositionFromCharIndex(TextBox2.GetFirstCharIndexOfCurrentLine).ToString
            ProgressBar1.Maximum = Math.Max(TextBox2.TextLength - 1, search_.başlangıç)   '//Sets the highest value for a ProgressBar control.
            ProgressBar1.Value = search_.başlangıç
            TextBox2.ScrollToCaret()
        End If
        FileClose(6)
    End Sub

    ''' <summary>
    ''' A click selects the whole content, ready to copy or overwrite.
    ''' </summary>
    Private Sub TextBox3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.Click
        TextBox3.SelectAll()
    End Sub

    Private Sub TextBox4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.Click
        TextBox4.SelectAll()
    End Sub

    ''' <summary>
    ''' Shows the key and colour help in a message box and also appends the same text to TextBox1.
    ''' </summary>
    Private Sub ActionsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ActionsToolStripMenuItem.Click
        Dim str As String
        str = "Ctrl + F : Search at text1 and text2 text boxes" & vbCrLf & "F12 : Seeing found items at search Ctrl + F : Search at text1 and text2 text boxes" & vbCrLf & "F12 : Seeing found items at search " & vbCrLf & vbCrLf & _
        "DIRFILE OPERATIONS RUSSIAN TEXTS" & vbCrLf & _
        "During DirFile operations for Russian text define, make these parts red colour on .rtf file, then program put <ru></ru>""chr(39)""s for them. By the way, during letter coınversions, that parts stay as before!" & vbCrLf & vbCrLf & "For page end you can use ""'"" #Bölüm; ""'""."

        MsgBox(str)
        TextBox1.AppendText(str)
    End Sub

    Private Sub TitleDeselectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TitleDeselectToolStripMenuItem.Click
        ' The menu item's checked state is saved each time it is clicked.
        If TitleDeselectToolStripMenuItem.Checked = True Then
            ' Stored as the text "True" or "False" under HKEY_CURRENT_USER\GalteZaKey, in a value
            ' named after the menu item.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "TitleDeselectToolStripMenuItem", "True")
        Else
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "TitleDeselectToolStripMenuItem", "False")
        End If
    End Sub


End Class
