' Handles part of the main form: it saves option choices, drives a web view panel, routes search
' shortcuts and applies letter-combination corrections to text. Each radio button handler writes
' its own value and its partner's to the same HKEY_CURRENT_USER key as the strings "True" and
' "False", then calls değişkenYükleme so settings are reloaded from the updated state. CheckBox1
' switches between a maximized layout showing TableLayoutPanel1 with WebBrowser1 and the normal
' layout. harfDüzeltme reads RadioButton1, RadioButton2, RadioButton6 and several menu check
' states each time it runs, so its result follows whatever the user has currently chosen.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private c As Integer

    Private Sub RadioButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.Click
        ' Both members of the pair are written so the stored pair never holds two "True" values;
        ' Registry.SetValue creates the key if it does not exist yet.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "RadioButton3", "True")
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "RadioButton4", "False")
        değişkenYükleme()
    End Sub

    Private Sub RadioButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.Click
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "RadioButton6", "True")
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "RadioButton5", "False")
        değişkenYükleme()
    End Sub

    ''' <summary>
    ''' Performs the same writes as RadioButton6_Click but takes no event arguments, so code can
    ''' call it directly.
    ''' </summary>
    Private Sub radioButton6Click()
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "RadioButton6", "True")
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "RadioButton5", "False")
        değişkenYükleme()
    End Sub

    Private Sub RadioButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.Click
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "RadioButton4", "True")
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "RadioButton3", "False")
        değişkenYükleme()
    End Sub

    Private Sub CheckBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.Click
        If CheckBox2.Checked = True Then
            ' Click fires after Checked has already toggled, so the value stored here is the new
            ' state.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "CheckBox2", "True")
        Else
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "CheckBox2", "False")
        End If
    End Sub

    Private Sub Form1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize

    End Sub

    Private Sub Form1_ResizeBegin(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.ResizeBegin

    End Sub

    Private Sub TextBox1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.DoubleClick
        ' webResize is only called while TextBox1 is no wider than TextBox2.
        If TextBox1.Width <= TextBox2.Width Then
            webResize("teks1", 1)
        End If

    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown

        ' F12 is tested first, so it runs proSearch12 whatever modifier keys are held.
        If e.KeyCode = Keys.F12 Then
            proSearch12()
        ElseIf e.Modifiers = Keys.Control Then
            Select Case e.KeyCode
                Case Keys.F
                    proSearch("1", Nothing)
            End Select
        End If
    End Sub

    Private Sub Label1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.MouseEnter
        ' Shows a fixed contact text while the pointer is over the label; ProgressBar1 is hidden
        ' here and is not shown again on leave.
        Label1.Text = "contact@mail.example"
        ProgressBar1.Visible = False
    End Sub

    Private Sub Label1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.MouseLeave
        ' Clears the label to 21 spaces rather than to an empty string.
        Label1.Text = Space(21)
    End Sub

    Private Sub CheckBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.Click
        If CheckBox1.Checked = True Then

            ' Registry.GetValue returns Nothing when the GalteZaKey key does not exist yet, and
            ' returns the default address only when the key exists but has no webAdresi value.
            Dim adres As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "webAdresi", "http://www.webpage.example")

            adres = InputBox("Enter the Web address as 'www.sample-site.example'" + vbNewLine + vbNewLine + _
                               "For just from your computer, enter Null string", "WEB ADRESİ", adres)

            ' In VB a string compares equal to Nothing when it is empty, so both a cancelled
            ' InputBox and an entry left blank open the file dialog, and the chosen file path
            ' becomes the address.
            If adres = Nothing Then
                OpenFileDialog1.ShowDialog()
                adres = OpenFileDialog1.FileName
            End If

            Button1.Enabled = False
            convertButton.Enabled = False
            ' The address is stored before navigating, so the next time the box is checked it is
            ' offered as the default.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "webAdresi", adres)

            TableLayoutPanel1.Visible = True

            Me.WindowState = FormWindowState.Maximized
            ' outButton's click handler runs here, after the form is maximized and the panel is
            ' visible.
            outButton.PerformClick()

            WebBrowser1.ScriptErrorsSuppressed = True ' SCRİPT HATALARI ÖNLEMEK İÇİN

            WebBrowser1.Navigate(adres) ' etkin ağa göre fayl yüklemek

            ' InStr with CompareMethod.Text ignores case and returns 0 when there is no match; the
            ' prefix is added only to the text shown in TextBox5, after Navigate has already
            ' received the unprefixed address.
            If InStr(adres, "http://", CompareMethod.Text) = 0 Then
                adres = "http://" + adres
            End If
            TextBox5.Text = adres

        Else
            WebBrowser1.Stop()
            ' Unchecking only restores Normal from Maximized, so a form the user has minimized
            ' keeps that state.
            If Me.WindowState = FormWindowState.Maximized Then Me.WindowState = FormWindowState.Normal
            TableLayoutPanel1.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' When önce is "evet" each table entry "find,replace" is split at its first comma and applied
    ''' with Replace; otherwise the find part is first passed through teksKarşılıkBulma. For example
    ''' "Ау,Au" gives IndexOf(",") = 2, so "Ау" is replaced by "Au". If RadioButton6 is not checked,
    ''' or neither RadioButton1 nor RadioButton2 is, the text comes back unchanged. With no As
    ''' clause the function returns Object.
    ''' </summary>
    Private Function harfDüzeltme(ByVal aString As String, ByVal önce As String)

        If önce = "evet" Then

            If RadioButton2.Checked = True And RadioButton6.Checked = True Then  '' ESKİ SİSTEM LATİN DEN KİRİL ALFABESİNE

                ' Each triplet covers title case, all capitals and lower case, because Replace
                ' without a compare argument matches case exactly; entries run in array order, so
                ' each replacement acts on the output of the ones before it, and reordering them
                ' changes the result.
                Dim sb() As String = New String(41) {"Ау,Au", "АУ,AU", "ау,au", _
                                                     "Уу,Uu", "УУ,UU", "уу,uu", _
                                                     "Иу,İu", "ИУ,İU", "иу,iu", _
                                                     "Еу,Eu", "ЕУ,EU", "еу,eu", _
                                                     "Ёу,Öu", "ЁУ,ÖU", "ёу,öu", _
                                                     "Ыу,Iu", "ЫУ,IU", "ыу,ıu", _
                                                     "Оу,Ou", "ОУ,OU", "оу,ou", _
                                                     "Юу,Üu", "ЮУ,ÜU", "юу,üu", _
                                                     "Яу,Yau", "ЯУ,YAU", "яу,yau", _
                                                     "Ha,Ха", "HA,ХА", "ha,ха", _
                                                     "Ya,Я", "YA,Я", "ya,я", _
                                                     "Yo,Ё", "YO,Ё", "yo,ё", _
                                                     "Yu,Ю", "YU,Ю", "yu,ю", _
                                                     "Ye,Е", "YE,Е", "ye,е"}

                ' Indexes 0 to 29 include the three Ha entries, so those follow the same menu item
                ' as the y-vowel pairs.
                If YawYauToolStripMenuItem.Checked = True Then
                    For i = 0 To 29
                        aString = Replace(aString, sb(i).Substring(0, sb(i).IndexOf(",")), sb(i).Substring(sb(i).IndexOf(",") + 1))
                    Next i
                End If
                If YaToolStripMenuItem.Checked = True Then
                    For i = 30 To 32
                        aString = Replace(aString, sb(i).Substring(0, sb(i).IndexOf(",")), sb(i).Substring(sb(i).IndexOf(",") + 1))
                    Next i
                End If
                If YoyudjToolStripMenuItem.Checked = True Then
                    ' UBound(sb) is 41, so this covers the nine Yo, Yu and Ye entries.
                    For i = 33 To UBound(sb)
                        aString = Replace(aString, sb(i).Substring(0, sb(i).IndexOf(",")), sb(i).Substring(sb(i).IndexOf(",") + 1))
                    Next i
                End If

                If MiyekiznakToolStripMenuItem.Checked = False Then
                    ' CompareMethod.Text ignores case, so the capital Ь and Ъ are removed as well.
                    aString = Replace(aString, "ь", "", 1, -1, CompareMethod.Text)
                    aString = Replace(aString, "ъ", "", 1, -1, CompareMethod.Text)
                End If

            End If  '' SON SİSTEM LATİN DEN KİRİL ALFABESİNE

            If RadioButton1.Checked = True And RadioButton6.Checked = True Then '' YENİ SİSTEM LATİN DEN KİRİL ALFABESİNE

                Dim sn() As String = New String(41) {"Гь,Ğ", "ГЬ,Ğ", "гь,ğ", _
                                                     "Къ,Q", "КЪ,Q", "къ,q", _
                                                     "Дж,C", "ДЖ,C", "дж,c", _
                                                     "Ау,Au", "АУ,AU", "ау,au", _
                                                     "Уу,Uu", "УУ,UU", "уу,uu", _
                                                     "Иу,İu", "ИУ,İU", "иу,iu", _
                                                     "Еу,Eu", "ЕУ,EU", "еу,eu", _
                                                     "Ёу,Öu", "ЁУ,ÖU", "ёу,öu", _
                                                     "Ыу,Iu", "ЫУ,IU", "ыу,ıu", _
                                                     "Оу,Ou", "ОУ,OU", "оу,ou", _
                                                     "Юу,Üu", "ЮУ,ÜU", "юу,üu", _
                                                     "Яу,Yau", "ЯУ,YAU", "яу,yau", _
                                                     "Ха,Ha", "ХА,HA", "ха,ha", _
                                                     "Нг,Ñ", "НГ,Ñ", "нг,ñ"}
                ' The first six entries (Гь and Къ) are always applied, with no menu item
                ' controlling them.
                For i = 0 To 5
                    aString = Replace(aString, sn(i).Substring(0, sn(i).IndexOf(",")), sn(i).Substring(sn(i).IndexOf(",") + 1))
                Next i

                If YoyudjToolStripMenuItem.Checked = True Then
                    For i = 6 To 8
                        aString = Replace(aString, sn(i).Substring(0, sn(i).IndexOf(",")), sn(i).Substring(sn(i).IndexOf(",") + 1))
                    Next i
                End If

                If YawYauToolStripMenuItem.Checked = True Then
                    ' Indexes 9 to 38 include the three Ха entries at 36 to 38.
                    For i = 9 To 38
                        aString = Replace(aString, sn(i).Substring(0, sn(i).IndexOf(",")), sn(i).Substring(sn(i).IndexOf(",") + 1))
                    Next i
                End If

                If ngMenuItems.Checked = True Then
                    For i = 39 To 41
                        aString = Replace(aString, sn(i).Substring(0, sn(i).IndexOf(",")), sn(i).Substring(sn(i).IndexOf(",") + 1))
                    Next i
                End If

                If MiyekiznakToolStripMenuItem.Checked = False Then
                    aString = Replace(aString, "ь", "", 1, -1, CompareMethod.Text)
                    aString = Replace(aString, "ъ", "", 1, -1, CompareMethod.Text)
                End If

            End If

        Else   'BURADA AŞAĞIDAKİ KOD KİRİL ALFABESİNDEN LATİN ALFABESİNE GEÇER

            ' In this direction the old-system branch never removes ь or ъ; only the new-system
            ' branch below does.
            If RadioButton2.Checked = True And RadioButton6.Checked = True Then ' ESKİ SİSTEM KİRİL DEN LATİN ALFABESİNE

                Dim sn() As String = New String(14) {"Yau,Яу", "YAU,ЯУ", "yau,яу", _
                                                     "Ya,Я", "YA,Я", "ya,я", _
                                                     "Yo,Ё", "YO,Ё", "yo,ё", _
                                                     "Yu,Ю", "YU,Ю", "yu,ю", _
                                                     "Ye,Е", "YE,Е", "ye,е"}
                If YawYauToolStripMenuItem.Checked = True Then
                    ' The Yau entries at 0 to 2 run before the Ya entries at 3 to 5, so with both
                    ' menu items checked "Yau" is handled as a whole before its "Ya" part can be
                    ' replaced.
                    For i = 0 To 2
                        aString = Replace(aString, teksKarşılıkBulma(sn(i).Substring(0, sn(i).IndexOf(","))), sn(i).Substring(sn(i).IndexOf(",") + 1))
                    Next i
                End If
                If YaToolStripMenuItem.Checked = True Then
                    For i = 3 To 5
                        aString = Replace(aString, teksKarşılıkBulma(sn(i).Substring(0, sn(i).IndexOf(","))), sn(i).Substring(sn(i).IndexOf(",") + 1))
                    Next i
                End If
                If YoyudjToolStripMenuItem.Checked = True Then
                    For i = 6 To UBound(sn)
                        aString = Replace(aString, teksKarşılıkBulma(sn(i).Substring(0, sn(i).IndexOf(","))), sn(i).Substring(sn(i).IndexOf(",") + 1))
                    Next i
                End If
            End If  '' SON SİSTEM KİRİL DEN LATİN ALFABESİNE

            If RadioButton1.Checked = True And RadioButton6.Checked = True Then '' YENİ SİSTEM KİRİL DEN LATİN ALFABESİNE

                Dim sn() As String = New String(14) {"Гь,Ğ", "ГЬ,Ğ", "гь,ğ", _
                                                     "Къ,Q", "КЪ,Q", "къ,q", _
                                                     "Дж,C", "ДЖ,C", "дж,c", _
                                                     "Яу,Yau", "ЯУ,YAU", "яу,yau", _
                                                     "Нг,Ñ", "НГ,Ñ", "нг,ñ"}
                ' As in the other direction, the Гь and Къ entries at 0 to 5 are applied
                ' unconditionally.
                For i = 0 To 5
                    aString = Replace(aString, teksKarşılıkBulma(sn(i).Substring(0, sn(i).IndexOf(","))), sn(i).Substring(sn(i).IndexOf(",") + 1))
                Next i

                If YoyudjToolStripMenuItem.Checked = True Then
                    For i = 6 To 8
                        aString = Replace(aString, teksKarşılıkBulma(sn(i).Substring(0, sn(i).IndexOf(","))), sn(i).Substring(sn(i).IndexOf(",") + 1))
                    Next i
                End If

                If YawYauToolStripMenuItem.Checked = True Then
                    For i = 9 To 11
                        aString = Replace(aString, teksKarşılıkBulma(sn(i).Substring(0, sn(i).IndexOf(","))), sn(i).Substring(sn(i).IndexOf(",") + 1))
                    Next i
                End If

                If ngMenuItems.Checked = True Then
                    For i = 12 To 14
                        aString = Replace(aString, teksKarşılıkBulma(sn(i).Substring(0, sn(i).IndexOf(","))), sn(i).Substring(sn(i).IndexOf(",") + 1))
                    Next i
                End If
                If MiyekiznakToolStripMenuItem.Checked = False Then
                    aString = Replace(aString, "ь", "", 1, -1, CompareMethod.Text)
                    aString = Replace(aString, "ъ", "", 1, -1, CompareMethod.Text)
                End If
            End If
        End If
        Return aString

    End Function


End Class
