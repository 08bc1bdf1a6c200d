' Converts text letter by letter between Turkish Latin and Russian Cyrillic, mirroring what is
' typed in TextBox2 into TextBox1 through a correspondence table held in TrRsString.
' değişkenYükleme fills that table from a built-in string or from a user-saved file, depending on
' the radio buttons, and karşılıkBulma looks each typed character up in it. Button2 lets the user
' edit the table in TextBox1 and save it to the file that değişkenYükleme reads for the custom
' choice. Radio button and menu states are kept as "True"/"False" strings under a key in
' HKEY_CURRENT_USER and read back on load, and TextBox2's text is kept in textbox2.txt beside the
' executable. The mirror relies on the shared fields uzunlukLong and öncekiString, which
' TextBox2_TextChanged updates after each change and Button3 resets.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Settings are restored before değişkenYükleme runs because it reads RadioButton2 and
    ''' RadioButton4 to choose the direction and the table source. Each stored string is converted
    ''' implicitly to Boolean. A missing value gives the default shown, while a missing key makes
    ''' GetValue return Nothing, which converts to False.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        Me.Text = "GalteZa!"

        RadioButton1.Checked = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey\", "RadioButton1", "True")
        RadioButton2.Checked = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "RadioButton2", "True")
        RadioButton3.Checked = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "RadioButton3", "True")
        RadioButton4.Checked = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "RadioButton4", "True")
        RadioButton5.Checked = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "RadioButton5", "True")
        RadioButton6.Checked = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "RadioButton6", "True")
        CheckBox2.Checked = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "CheckBox2", "True")

        HtmLongPageToolStripMenuItem.Checked = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey\", "htmLongPageMenu", "False")
        HtmDocLinksToolStripMenuItem.Checked = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey\", "htmDocLinksMenu", "False")
        LinkRegulationsToolStripMenuItem.Checked = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey\", "LinkRegulationsToolStripMenuItem", "False")
        HtmConvertToolStripMenuItem.Checked = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey\", "HtmConvertToolStripMenuItem", "False")
        TitleLinksMenuItem.Checked = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey\", "TitleLinksMenuItem", "True")
        TotopToolStripMenuItem.Checked = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "TotopToolStripMenuItem", "False")
        TitleDeselectToolStripMenuItem.Checked = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "TitleDeselectToolStripMenuItem", "False")
        TablePageLinksToolStripMenuItem.Checked = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "TablePageLinksToolStripMenuItem", "True")
        ' The image and link address items have no stored state of their own; on every start they
        ' follow the HtmDocLinks item.
        If HtmDocLinksToolStripMenuItem.Checked = True Then
            İmageAddressAddToolStripMenuItem.Checked = True
            LinkAddressAddToolStripMenuItem.Checked = True
        Else
            İmageAddressAddToolStripMenuItem.Checked = False
            LinkAddressAddToolStripMenuItem.Checked = False
        End If

        değişkenYükleme()

        Try
            ' Restores the text saved on Enter, Space or Delete; a missing or unreadable file
            ' leaves the box as it is, with no message. Setting the text raises TextChanged, which
            ' runs the mirror logic below.
            TextBox2.Text = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\textbox2.txt")
        Catch
        End Try
        Label1.Text = Space(21)
    End Sub

    ''' <summary>
    ''' Rebuilds TrRsString with one entry per letter in the form letter,local,foreign, where a
    ''' foreign field of + means the local one is reused. With RadioButton4 checked, the entries
    ''' come from the custom file for the current direction; otherwise they come from the built-in
    ''' table. karşılıkBulma matches only the first character of each entry and expects a comma
    ''' right after it.
    ''' </summary>
    Private Sub değişkenYükleme()
        Dim iTableText As String
        Dim iA2 As Integer
        ' Starting from a one-slot array with iA2 at 0 makes each reload replace the previous
        ' table instead of adding to it.
        TrRsString = New String(0) {}
        If RadioButton4.Checked = True Then
            Dim iString As String
            Dim iA As Integer
            Try 'uzanti
                'byte okuması yapıyor utf32
                If RadioButton2.Checked = True Then
                    iString = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\türkçeRus1.txt", System.Text.Encoding.UTF32)
                Else
                    iString = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\rusçaTürk1.txt", System.Text.Encoding.UTF32)
                End If
            Catch
                MsgBox("Custom file can not be found, try defaul! Or prepare on with 'Custom Design' button!")
                ' Leaving here skips değişkenSıralanış and keeps only the one-slot array from
                ' above as the table.
                Exit Sub
            End Try
            ' Each entry runs from just after a dash to the next CrLf, the layout
            ' değişkenSıralanış writes, so a line "-F,Ф,+" yields "F,Ф,+". Every dash starts an
            ' entry, including one in the middle of a line.
            iA = InStr(iString, "-")
            Do While iA <> 0
                ReDim Preserve TrRsString(iA2)
                Try
                    ' When no CrLf follows the dash, InStr gives 0 and the negative length makes
                    ' Mid throw, so the last line must end with a line break to be read; Finally
                    ' still moves to the next dash.
                    TrRsString(iA2) = Mid(iString, iA + 1, (InStr(iA + 1, iString, vbCrLf)) - (iA + 1)) 'değişken alma tek char olmalı
                Catch ex As Exception
                    Exit Try
                Finally
                    iA = InStr(iA + 1, iString, "-")
                    iA2 = iA2 + 1
                End Try
            Loop
        Else
            ReDim TrRsString(0)
            If RadioButton2.Checked = True Then
                ' Each slash-delimited item is letter,local,foreign. The header before the first
                ' slash is never taken as an entry, and the closing slash marks the end of the
                ' list.
                iTableText = "Türkçe'den Rusça harflere: TrRs = " &
                    "/F,Ф,+" &
                    "/G,Г,+" &
                    "/Ğ,ГЬ,Ь" &
                    "/I,Ы,+" &
                    "/O,О,+" &
                    "/D,Д,+" &
                    "/R,Р,+" &
                    "/N,Н,+" &
                    "/H,Х,+" &
                    "/P,П,+" &
                    "/Q,Kъ,Ъ" &
                    "/W,У,Щ" &
                    "/U,У,+" &
                    "/İ,И,+" &
                    "/E,E,Е" &
                    "/A,А,+" &
                    "/Ü,Ю,+" &
                    "/T,Т,+" &
                    "/K,К,+" &
                    "/M,М,+" &
                    "/L,Л,+" &
                    "/Y,Й,+" &
                    "/Ş,Ш,+" &
                    "/X,Х,Ц" &
                    "/J,Ж,+" &
                    "/Ö,Ё,+" &
                    "/V,В,+" &
                    "/C,ДЖ,Я" &
                    "/Ç,Ч,+" &
                    "/Z,З,+" &
                    "/S,С,+" &
                    "/B,Б,+" &
                    "/Ê,Э,Э" &
                    "/f,ф,+" &
                    "/g,г,+" &
                    "/ğ,гь,ь" &
                    "/ı,ы,+" &
                    "/o,о,+" &
                    "/d,д,+" &
                    "/r,р,+" &
                    "/n,н,+" &
                    "/h,х,+" &
                    "/p,п,+" &
                    "/q,къ,ъ" &
                    "/w,у,щ" &
                    "/u,у,+" &
                    "/i,и,+" &
                    "/e,e,е" &
                    "/a,а,+" &
                    "/ü,ю,+" &
                    "/t,т,+" &
                    "/k,к,+" &
                    "/m,м,+" &
                    "/l,л,+" &
                    "/y,й,+" &
                    "/ş,ш,+" &
                    "/x,х,ц" &
                    "/j,ж,+" &
                    "/ö,ё,+" &
                    "/v,в,+" &
                    "/c,дж,я" &
                    "/ç,ч,+" &
                    "/z,з,+" &
                    "/s,с,+" &
                    "/b,б,+" &
                    "/ê,э,э" &
                    "/Ñ,НГ,+" &
                    "/ñ,нг,+" &
                    "/"
            Else
                ' Russian-to-Turkish table in the same letter,local,foreign layout, with + again
                ' meaning the local field is reused.
                iTableText = "Rusça'dan Türkçe harflere: TrRs = " &
                    "/Ё,Ö,+" &
                "/Й,Y,+" &
                "/Ц,S,X" &
                "/У,U,+" &
                "/К,K,+" &
                "/Е,E,+" &
                "/Н,N,+" &
                "/Г,G,+" &
                "/Ш,Ş,+" &
                "/Щ,Şç,W" &
                "/З,Z,+" &
                "/Х,H,+" &
                "/Ъ,Ъ,Q" &
                "/Ф,F,+" &
                "/Ы,I,+" &
                "/В,V,+" &
                "/А,A,+" &
                "/П,P,+" &
                "/Р,R,+" &
                "/О,O,+" &
                "/Л,L,+" &
                "/Д,D,+" &
                "/Ж,J,+" &
                "/Э,E,Ê" &
                "/Я,Ya,C" &
                "/Ч,Ç,+" &
                "/С,S,+" &
                "/М,M,+" &
                "/И,İ,+" &
                "/Т,T,+" &
                "/Ь,Ь,Ğ" &
                "/Б,B,+" &
                "/Ю,Ü,+" &
                "/ё,ö,ö" &
                "/й,y,+" &
                "/ц,s,x" &
                "/у,u,+" &
                "/к,k,+" &
                "/е,e,+" &
                "/н,n,+" &
                "/г,g,+" &
                "/ш,ş,+" &
                "/щ,şç,w" &
                "/з,z,+" &
                "/х,h,+" &
                "/ъ,ъ,q" &
                "/ф,f,+" &
                "/ы,ı,+" &
                "/в,v,+" &
                "/а,a,+" &
                "/п,p,+" &
                "/р,r,+" &
                "/о,o,+" &
                "/л,l,+" &
                "/д,d,+" &
                "/ж,j,+" &
                "/э,e,ê" &
                "/я,ya,c" &
                "/ч,ç,+" &
                "/с,s,+" &
                "/м,m,+" &
                "/и,i,+" &
                "/т,t,+" &
                "/ь,ь,ğ" &
                "/б,b,+" &
                "/ю,ü,+" &
                "/"
            End If
            Dim iA As Integer
                ' Same walk as for the custom file, but with slashes as delimiters. Example: for
                ' "/F,Ф,+/G,Г,+/" the first two slashes give "F,Ф,+" and "G,Г,+". At the last
                ' slash InStr finds no further slash, so Mid gets a negative length and throws.
                ' The Catch then shrinks the array to drop that empty slot, which leaves two
                ' entries, and the next InStr returns 0, ending the loop.
                iA = InStr(iTableText, "/")
                Do While iA <> 0
                    ReDim Preserve TrRsString(iA2)
                    Try
                        TrRsString(iA2) = Mid(iTableText, iA + 1, (InStr(iA + 1, iTableText, "/")) - (iA + 1)) 'değişken alma tek char olmalı
                    Catch ex As Exception
                        ReDim Preserve TrRsString(iA2 - 1)
                        Exit Try
                    Finally
                        iA = InStr(iA + 1, iTableText, "/")
                        iA2 = iA2 + 1
                    End Try
                Loop
        End If
        değişkenSıralanış()
    End Sub

    ''' <summary>
    ''' webResize is called only when the two boxes are not on the same row, i.e. their Top values
    ''' differ.
    ''' </summary>
    Private Sub TextBox2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.DoubleClick
        If TextBox2.Top <> TextBox1.Top Then
            webResize("teks2", 1)
        End If
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Keys.F12 Then
            proSearch12()
        ElseIf e.Modifiers = Keys.Control Then 'geçici çözüm
            Select Case e.KeyCode
                Case Keys.F
                    proSearch("2", Nothing)
            End Select
        ElseIf e.KeyCode = Keys.Return Or e.KeyCode = Keys.Space Or e.KeyCode = Keys.Delete Then
            'herhangi birşeye vuruyor
            TextBox1.Text = harfDüzeltme(TextBox1.Text, "sonra")
            ' Overwrites textbox2.txt with the whole current text, which Form1_Load reads back and
            ' Button3 deletes.
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\textbox2.txt", TextBox2.Text, False)
        End If
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        ' While CheckBox2 is checked, TextBox1 stops following TextBox2, and uzunlukLong and
        ' öncekiString are not updated, so they keep the values from before the box was checked.
        If CheckBox2.Checked = True Then Exit Sub
        ' Only the length is compared, so the mirror stays in step only while characters are typed
        ' or deleted at the end of TextBox2. Any shrink removes one character from TextBox1, or
        ' two after a line feed when TextBox1 ends with CrLf.
        If Len(TextBox2.Text) = uzunlukLong Then
            'uzunluk değişmezse hata gelir.
            Exit Sub
        ElseIf Len(TextBox2.Text) < uzunlukLong Then
            'backspace olmuş
            Try
                ' öncekiString holds the last character before this change, so a trailing vbLf
                ' means a line break was just removed and its CrLf in TextBox1 goes as a pair.
                ' Trimming an empty TextBox1 gives Mid a negative length, which the Catch ignores.
                If öncekiString = vbLf And TextBox1.Text.EndsWith(vbCrLf) Then
                    TextBox1.Text = Mid(TextBox1.Text, 1, Len(TextBox1.Text) - 2) 'And textbox1 vbCrLf'yse 2 sil
                Else
                    TextBox1.Text = Mid(TextBox1.Text, 1, Len(TextBox1.Text) - 1)
                End If

            Catch
            End Try
        Else
            'text eklemişsin
            Dim iAString As String
            ' Only the final character of TextBox2 is converted, so adding several characters at
            ' once still appends a single conversion. With the built-in Turkish-to-Russian table,
            ' typing "a" appends "а".
            iAString = Mid(TextBox2.Text, Len(TextBox2.Text))
            TextBox1.AppendText(karşılıkBulma(iAString))
        End If
        ' Records the length and last character for the next change. On an empty box Mid(…, 0)
        ' throws, so öncekiString keeps its old value.
        uzunlukLong = Len(TextBox2.Text)
        Try
            öncekiString = Mid(TextBox2.Text, Len(TextBox2.Text))
        Catch
        End Try
    End Sub
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
    End Sub
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
    End Sub
    ''' <summary>
    ''' Scans TrRsString for the first entry whose first character equals the given one.
    ''' RadioButton6 selects the local field, between the first and second comma; otherwise the
    ''' foreign field after the second comma is used, falling back to the local field when it is +.
    ''' A character with no entry is returned unchanged, and a call with no character returns
    ''' Nothing after a message.
    ''' </summary>
    Private Function karşılıkBulma(ByVal aString)
        Dim iString As String = Nothing
        If aString = Nothing Then
            MsgBox("karşılık bulmada hata var!")
            Return Nothing
        End If
        Try
            ' * stands for no match yet; a mapping whose result is itself * is therefore treated
            ' as no match and returns the input.
            iString = "*"
            Dim iA As Integer
            For iA = 0 To UBound(TrRsString)
                If aString = Mid(TrRsString(iA), 1, 1) Then
                    If RadioButton6.Checked = True Then
                        ' Example for entry "Ğ,ГЬ,Ь": InStr(3, …, ",") is 5, so Mid(entry, 3, 2)
                        ' gives "ГЬ", while the foreign branch takes Mid(entry, 6) and gives "Ь".
                        ' For "F,Ф,+" the foreign field is + and "Ф" is used.
                        iString = Mid(TrRsString(iA), 3, InStr(3, TrRsString(iA), ",") - 3)
                    Else
                        iString = Mid(TrRsString(iA), InStr(3, TrRsString(iA), ",") + 1)
                        If Trim(iString) = "+" Then iString = Mid(TrRsString(iA), 3, InStr(3, TrRsString(iA), ",") - 3)
                    End If
                    Exit For
                End If
            Next
            If iString = "*" Then iString = aString
            Return iString
        Catch
            MsgBox("The correspondence of '" & aString & "' = " & AscW(aString) & " can not be found!")
            MsgBox(aString)
            iString = aString
            Return iString
        End Try
    End Function
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Altogether_Convert("teks")
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The button has two roles. While the boxes are rearranged (side by side, or TextBox1
        ' wider), it restores the layout through webResize and shows Reset; otherwise it clears
        ' both boxes.
        If TextBox2.Top = TextBox1.Top Or TextBox1.Width > TextBox2.Width Then
            'döndürülme
            If TextBox2.Top = TextBox1.Top Then
                webResize("teks2", 0)
            ElseIf TextBox1.Width > TextBox2.Width Then
                webResize("teks1", 0)
            End If
            Button3.Text = "Reset"
        Else 'resize değilsek silinme
            ' TextBox1 is cleared first, so the TextChanged raised by clearing TextBox2 finds
            ' nothing in TextBox1 to trim.
            TextBox1.Clear()
            TextBox2.Clear()
            'gerekli değişkenlere at
            öncekiString = Nothing
            ' With uzunlukLong at 0, the first character typed afterwards counts as growth and is
            ' converted.
            uzunlukLong = 0
            ' Deleting the saved copy keeps Form1_Load from restoring the cleared text.
            If My.Computer.FileSystem.FileExists(Application.StartupPath & "\textbox2.txt") Then _
                My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\textbox2.txt")
            'reset yapılıyorsa sil
        End If
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Close()
    End Sub
    ''' <summary>
    ''' Builds the editor text for Button2: a direction header, instructions, one "-entry" line per
    ''' TrRsString element (the layout değişkenYükleme parses from the custom file), and then a
    ''' summary. Example: entries "F,Ф,+" and "G,Г,+" give the lines "-F,Ф,+" and "-G,Г,+" and the
    ''' summary "TrRs = /F,Ф,+/G,Г,+" once the last slash is cut.
    ''' </summary>
    Private Function değişkenSıralanış()
        Dim iString As String = vbCrLf
        If RadioButton2.Checked = True Then 'TürkçeRusça ise
            iString = "Türkçe'den Rusça harflere: " & iString
        Else
            iString = "Rusça'dan Türkçe harflere: " & iString
        End If
        iString &= vbCrLf & vbCrLf & " NOW YOU CAN ARRANGE THE LETTER CORRESPONDENCES AS YOU WANT, AFTER ALL COMPLETED THEN PRESS""SAVE!""BUTTON ATTHE RIGHT BOTTOM" & vbCrLf & vbCrLf &
                    vbCrLf & "_1 letters in the lower box , " &
                    vbCrLf & "_2 local correspondence in the upperbox, " &
                    vbCrLf & "_3 foreign correspondence in the upper box " &
                    vbCrLf & "_1,2,3" & vbCrLf
        Dim iA As Integer
        For iA = 0 To UBound(TrRsString)
            iString &= vbCrLf & "-" & TrRsString(iA)
        Next
        iString &= vbCrLf
        iString &= vbCrLf & vbCrLf & "TrRs = /"
        For iA = 0 To UBound(TrRsString)
            iString &= TrRsString(iA) & "/"
        Next
        'son / silme
        iString = Mid(iString, 1, Len(iString) - 1)
        Return iString
    End Function
    ''' <summary>
    ''' Switches between normal mode and a table editor, keyed on the button's text. The first press
    ''' swaps TextBox1's text and height for the table text and hides TextBox2; the second press
    ''' optionally saves, then restores both. The Static variables carry the saved text and height
    ''' between the two presses, so the presses have to alternate.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Static iRealString As String
        Dim iString As String = ""
        Static iHeight As Integer = 0
        If Button2.Text = "Custom Design" Then 'new variables

            RadioButton5.Visible = False
            RadioButton6.Visible = False
            Select Case 7
                Case 6 'custom read only
                    Try
                        If RadioButton2.Checked = True Then
                            iString = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\türkçeRus2.txt")
                        Else
                            iString = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\rusçaTürk2.txt")
                        End If
                    Catch ex As Exception
                        MsgBox("File can not be found")
                    End Try
                    If RadioButton2.Checked = True Then
                        MsgBox("From constant read only file + Latin")
                    Else
                        MsgBox("From constant read only file + Krill")
                    End If
                ' Shows a message naming the direction and table source, then takes the editor
                ' text from the current TrRsString.
                Case Else
                    If RadioButton2.Checked = True Then
                        If RadioButton3.Checked = True Then
                            MsgBox("Rus Harf + Default")
                        Else
                            MsgBox("Rus Harf + Custom")
                        End If
                    Else
                        If RadioButton3.Checked = True Then
                            MsgBox("Türk Harf + Default")
                        Else
                            MsgBox("Türk Harf + Custom")
                        End If
                    End If
                    iString = değişkenSıralanış()
            End Select

            iHeight = TextBox1.Height
            TextBox2.Visible = False
            ' Stretches TextBox1 so its bottom meets TextBox2's bottom; with TextBox1.Top 10,
            ' TextBox2.Top 200 and Height 150, the height becomes 340.
            TextBox1.Height = TextBox2.Top + TextBox2.Height - TextBox1.Top
            iRealString = TextBox1.Text
            TextBox1.Text = iString
            Button2.Text = "SAVE!"
        Else
            Try
                ' Keeps the text from the first dash onward, which drops the header and
                ' instructions since they contain no dash. With no dash at all, InStr gives 0, Mid
                ' throws and iString stays empty.
                iString = Mid(TextBox1.Text, InStr(1, TextBox1.Text, "-"))
            Catch
            End Try
            Select Case MessageBox.Show("Do you want to save the text box as custom variables file", _
                "", _
                MessageBoxButtons.OKCancel, _
                MessageBoxIcon.Exclamation, _
                MessageBoxDefaultButton.Button2, _
                MessageBoxOptions.ServiceNotification, False)
                Case DialogResult.OK 'buttonların sayısına göre dönüş
                    'ok oldu ise file save sy
                    ' The summary from "TrRs = " on is not saved; text without it is saved whole.
                    If InStr(iString, "TrRs = ", CompareMethod.Text) > 0 Then iString = Mid(iString, 1, InStr(iString, "TrRs = ", CompareMethod.Text) - 1)
                    ' Writes the file that değişkenYükleme reads for this direction when
                    ' RadioButton4 is checked; the running table is not rebuilt in this handler.
                    If RadioButton2.Checked = True Then
                        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\türkçeRus1.txt", iString, False)
                    Else
                        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\rusçaTürk1.txt", iString, False)
                    End If
                    MsgBox("New Custom correspondence files Saved!")
                Case Else
                    'cancel olursa
                    MsgBox("New Custom correspondence files NOT Saved!")
            End Select
            'değiştirme butonu cancel
            TextBox1.Text = iRealString
            ' Both OK and Cancel restore the original text, height and controls, using the values
            ' kept by the first press.
            TextBox1.Height = iHeight 'height ve
            iHeight = Nothing
            TextBox2.Visible = True
            Button2.Text = "Custom Design"
            RadioButton5.Visible = True
            RadioButton6.Visible = True
        End If

    End Sub
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        ' Runs on both checking and unchecking, and sets RadioButton1's caption from the
        ' custom_letter registry value, with a fixed default.
        RadioButton1.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "custom_letter", "Türk Harf")
    End Sub
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles RadioButton2.Click, RadioButton2.CheckedChanged
    End Sub
    ''' <summary>
    ''' Stores the direction as strings for Form1_Load to read, then rebuilds the table so the next
    ''' typed character uses it.
    ''' </summary>
    Private Sub RadioButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles RadioButton2.Click
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "RadioButton2", "True")
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "RadioButton1", "False")
        'değişkenleri yükle
        değişkenYükleme()
    End Sub
    ''' <summary>
    ''' Same steps as RadioButton2_Click, callable from code without event arguments.
    ''' </summary>
    Private Sub radioButton2Click()
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "RadioButton2", "True")
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "RadioButton1", "False")
        'değişkenleri yükle
        değişkenYükleme()
    End Sub
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        ' Runs on every change of RadioButton3; whichever of this handler and RadioButton4's runs
        ' last decides RadioButton1's caption.
        RadioButton1.Text = "Turk Harf"
    End Sub
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
    End Sub
    ''' <summary>
    ''' Stores the opposite direction for the next start and rebuilds the table from it.
    ''' </summary>
    Private Sub RadioButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles RadioButton1.Click
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "RadioButton1", "True")
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "RadioButton2", "False")
        'değişkenleri yükle
        değişkenYükleme()
    End Sub
    ''' <summary>
    ''' Same steps as RadioButton1_Click, callable from code without event arguments.
    ''' </summary>
    Private Sub radioButton1Click()
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "RadioButton1", "True")
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "RadioButton2", "False")
        'değişkenleri yükle
        değişkenYükleme()
    End Sub
    ''' <summary>
    ''' Stores RadioButton5 as chosen over RadioButton6 for the next start and rebuilds the table.
    ''' </summary>
    Private Sub RadioButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.Click
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "RadioButton5", "True")
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "RadioButton6", "False")
        'değişkenleri yükle
        değişkenYükleme()
    End Sub
End Class
