' Drives the form's embedded web browser and converts page HTML or typed text letter by letter
' through karşılıkBulma. convertButton sends the shown page to Altogether_Convert. It takes the
' page source, may apply a search and replace pair from the registry, and passes it to
' functionHtmDocumentDüzenleme. That function converts only the text runs and, when CheckBox1 is
' checked, shows and reloads the result and marks TextBox5 so the page is not converted twice.
' Text from TextBox2 instead has its character references decoded, goes through harfDüzeltme and
' is mapped one character at a time. Tool strip presets and Button10 store settings under the
' GalteZaKey registry key, and webResize enlarges one box at a time over TextBox1's area.
Imports System.Text
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Resize webbrowser and textBoxes, webResize(box as string, kontrol as integer)
    'kontrol= 0 small( default size)  , 1 big size
    Private Sub webResize(ByVal box As String, ByVal kontrol As Integer)
        ' The saved bounds are Static, so one set is shared by all three boxes: enlarging writes
        ' it and restoring reads it back. A restore must therefore name the box that was enlarged,
        ' or another control takes those bounds.
        Static top As Integer
        Static left As Integer
        Static width As Integer
        Static height As Integer

        ' areaSize holds the current state (0 normal, 1 enlarged). A call asking for the state
        ' already in force does nothing, so repeated enlarge calls cannot overwrite the saved
        ' bounds.
        If areaSize = kontrol Then Exit Sub
        Select Case box
            Case "web1"
                With TableLayoutPanel1
                    If kontrol = 1 Then
                        top = .Top : left = .Left
                        width = .Width : height = .Height
                        .Location = New Point(TextBox1.Left, TextBox1.Top)
                        ' Fills the form from TextBox1's corner, leaving 20 pixels on the right
                        ' and 45 at the bottom; a form 800 by 600 with TextBox1 at (12, 40) gives
                        ' 768 by 515.
                        .Size = New Size(Me.Width - TextBox1.Left - 20, Me.Height - TextBox1.Top - 45)
                        ' Ctrl+End goes to whichever control has focus and moves it to the end of
                        ' its content.
                        SendKeys.Send("^{END}") ' focus on last position 
                        .BringToFront()
                        ' convertButton is only made visible here, when the browser panel is
                        ' enlarged; restoring leaves it visible.
                        convertButton.Visible = True
                    Else
                        .Top = top : .Left = left
                        .Width = width : .Height = height
                        Button3.Focus()
                    End If
                End With
            Case "teks1"
                With TextBox1
                    If kontrol = 1 Then
                        top = .Top : left = .Left
                        width = .Width : height = .Height
                        ' The target corner is TextBox1's own, so TextBox1 stays in place and only
                        ' grows.
                        .Location = New Point(TextBox1.Left, TextBox1.Top)
                        .Size = New Size(Me.Width - TextBox1.Left - 20, Me.Height - TextBox1.Top - 45)
                        SendKeys.Send("^{END}")
                        .BringToFront()
                    Else
                        .Top = top : .Left = left
                        .Width = width : .Height = height
                        .Focus()
                    End If
                End With
                ' These two lines are outside the If, so Button3 is relabelled and raised both
                ' when enlarging and when restoring.
                Button3.Text = "go back"
                Button3.BringToFront()
            Case "teks2"
                With TextBox2
                    If kontrol = 1 Then
                        top = .Top : left = .Left
                        width = .Width : height = .Height
                        .Location = New Point(TextBox1.Left, TextBox1.Top)
                        .Size = New Size(Me.Width - TextBox1.Left - 20, Me.Height - TextBox1.Top - 45)
                        SendKeys.Send("^{END}")
                        .BringToFront()
                    Else
                        .Top = top : .Left = left
                        .Width = width : .Height = height
                        .Focus()
                        ' Enlarging raised TextBox2 over everything, so a visible Panel2 is put
                        ' back on top after the restore.
                        If Panel2.Visible Then Panel2.BringToFront()
                    End If
                End With
                Button3.Text = "go back"
                Button3.BringToFront()
        End Select

        ' areaSize is updated even when box matches no case, so an unknown name still flips the
        ' state.
        areaSize = kontrol
    End Sub
    Private Sub AppStartUpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AppStartUpToolStripMenuItem.Click
        MsgBox(Application.StartupPath)
    End Sub

    Private Sub WebSiteToolStripComboBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebSiteToolStripComboBox.TextChanged
        Dim WebSiteItemName As String 'secilen web siteleri alanını tutuyor
        WebSiteItemName = WebSiteToolStripComboBox.Text
        ' The item is checked just before the test, so the test below always passes and every text
        ' change is handled.
        WebSitesToolStripMenuItem.Checked = True
        If WebSitesToolStripMenuItem.Checked = True Then
            ' Each known site applies a preset. Each option's Click helper runs only when that
            ' option's state actually changes. Text that matches no case, such as the empty text
            ' set by WebSitesToolStripMenuItem_Click, changes nothing.
            Select Case WebSiteItemName
                Case "Wikipedia"
                    ' The long-page option is switched off, so its helper runs after unchecking;
                    ' the other three options are switched on before their helpers run.
                    If HtmLongPageToolStripMenuItem.Checked = True Then HtmLongPageToolStripMenuItem.Checked = False : htmLongPageClick()
                    If HtmDocLinksToolStripMenuItem.Checked = False Then HtmDocLinksToolStripMenuItem.Checked = True : htmDocLinksClick()
                    If İmageAddressAddToolStripMenuItem.Checked = False Then İmageAddressAddToolStripMenuItem.Checked = True : İmageAddressAddClick()
                    If LinkAddressAddToolStripMenuItem.Checked = False Then LinkAddressAddToolStripMenuItem.Checked = True : LinkAddressAddClick()
                    HtmLinkAddBulmaToolStripMenuItem.Checked = False 'sadece çalışan bir kısım
                    WebPageSaveToolStripMenuItem.Checked = False 'web sayfası kayıt işlemi
                    YoyudjToolStripMenuItem.Checked = False
                    ngMenuItems.Checked = False
                    If RadioButton1.Checked = False Then RadioButton1.Checked = True : radioButton1Click()
                    If RadioButton6.Checked = False Then RadioButton6.Checked = True : radioButton6Click()
                    ' The site's start address is stored as webAdresi under GalteZaKey in the
                    ' current user's registry.
                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "webAdresi", "http://krc.wikipedia.org")
                Case "As-Alan"
                    If HtmLongPageToolStripMenuItem.Checked = True Then HtmLongPageToolStripMenuItem.Checked = False : htmLongPageClick()
                    If HtmDocLinksToolStripMenuItem.Checked = False Then HtmDocLinksToolStripMenuItem.Checked = True : htmDocLinksClick()
                    If İmageAddressAddToolStripMenuItem.Checked = False Then İmageAddressAddToolStripMenuItem.Checked = True : İmageAddressAddClick()
                    If LinkAddressAddToolStripMenuItem.Checked = False Then LinkAddressAddToolStripMenuItem.Checked = True : LinkAddressAddClick()
                    HtmLinkAddBulmaToolStripMenuItem.Checked = False 'sadece çalışan bir kısım
                    WebPageSaveToolStripMenuItem.Checked = False 'web sayfası kayıt işlemi
                    YoyudjToolStripMenuItem.Checked = False
                    ngMenuItems.Checked = False
                    If RadioButton1.Checked = False Then RadioButton1.Checked = True : radioButton1Click()
                    If RadioButton6.Checked = False Then RadioButton6.Checked = True : radioButton6Click()
                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "webAdresi", "http://as-alan.com/index/index.php?option=com_content&view=category&layout=blog&id=52&Itemid=73")
                Case "Kamatur"
                    If HtmLongPageToolStripMenuItem.Checked = True Then HtmLongPageToolStripMenuItem.Checked = False : htmLongPageClick()
                    If HtmDocLinksToolStripMenuItem.Checked = False Then HtmDocLinksToolStripMenuItem.Checked = True : htmDocLinksClick()
                    If İmageAddressAddToolStripMenuItem.Checked = False Then İmageAddressAddToolStripMenuItem.Checked = True : İmageAddressAddClick()
                    If LinkAddressAddToolStripMenuItem.Checked = False Then LinkAddressAddToolStripMenuItem.Checked = True : LinkAddressAddClick()
                    HtmLinkAddBulmaToolStripMenuItem.Checked = False 'sadece çalışan bir kısım
                    WebPageSaveToolStripMenuItem.Checked = False 'web sayfası kayıt işlemi
                    YoyudjToolStripMenuItem.Checked = False
                    ngMenuItems.Checked = False
                    ' This site selects RadioButton2 where the other two select RadioButton1.
                    If RadioButton2.Checked = False Then RadioButton2.Checked = True : radioButton2Click()
                    If RadioButton6.Checked = False Then RadioButton6.Checked = True : radioButton6Click()
                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "webAdresi", "http://www.kamatur.org")
            End Select
            ' Processes pending window messages so the changed menu and radio states are handled
            ' before the handler returns.
            Application.DoEvents()
        End If
    End Sub

    Private Sub WebSitesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebSitesToolStripMenuItem.Click
        If WebSitesToolStripMenuItem.Checked = True Then
            ' Clearing first makes the next assignment a real change, so TextChanged fires and the
            ' preset is reapplied even when the same site is chosen again.
            WebSiteToolStripComboBox.Text = ""
            WebSiteToolStripComboBox.Text = WebSiteToolStripComboBox.SelectedItem
        End If
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        convertButton.Enabled = True

        ' A page not reported as utf-8 turns the long-page option on, so Altogether_Convert will
        ' read it through OuterHtml instead of DocumentText; htmLongPageClick is not called here.
        If WebBrowser1.Document.Encoding <> "utf-8" And HtmLongPageToolStripMenuItem.Checked = False Then
            HtmLongPageToolStripMenuItem.Checked = True
        End If

        Cursor = Cursors.Default
    End Sub

    Private Sub WebBrowser1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebBrowser1.GotFocus
    End Sub

    Private Sub WebBrowser1_Invalidated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles WebBrowser1.Invalidated
    End Sub

    Private Sub WebBrowser1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebBrowser1.LostFocus
    End Sub
    Private Sub WebBrowser1_Navigated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles WebBrowser1.Navigated
        ' Button1 is disabled in WebBrowser1_Navigating and enabled again here once the page has
        ' arrived, with focus returned to the browser.
        If Button1.Enabled = False Then
            Button1.Enabled = True
            WebBrowser1.Focus()
        End If
        ' InStr returns a position and any non-zero position counts as True, so the address box
        ' shows every address containing a slash.
        If InStr(WebBrowser1.Url.AbsoluteUri, "/", CompareMethod.Text) Then TextBox5.Text = WebBrowser1.Url.AbsoluteUri
        If webbrowserKontrol = 1 Then
            webbrowserKontrol = 0 'tekrar sıfırlamak zorunlu! ve webbrowser.VisibleChanged event'ına dikkat.
            If WebPageSaveToolStripMenuItem.Checked = True Then WebBrowser1.ShowSaveAsDialog()
        End If
    End Sub

    Private Sub WebBrowser1_Navigating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles WebBrowser1.Navigating
        ' Button1 stays disabled until WebBrowser1_Navigated. convertButton is disabled and at
        ' once enabled again, so it ends up enabled while the page loads.
        Button1.Enabled = False
        convertButton.Enabled = False
        convertButton.Enabled = True
    End Sub

    Private Sub TableLayoutPanel1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TableLayoutPanel1.GotFocus
    End Sub

    Private Sub outButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles outButton.Click
        ' The enlarged panel sits at TextBox1.Left, so an equal Left means it is enlarged and the
        ' click restores it. The caption names what the next click will do.
        If TableLayoutPanel1.Left = TextBox1.Left Then
            outButton.Text = "MAXIMIZE"
            webResize("web1", 0)
        ElseIf TableLayoutPanel1.Left <> TextBox1.Left Then
            outButton.Text = "MINIMIZE TO NORMAL"
            webResize("web1", 1)
        End If

    End Sub
    ''' <summary>
    ''' Same toggle as outButton_Click, but the button caption is left unchanged.
    ''' </summary>
    Private Sub outButtonClick()
        If TableLayoutPanel1.Left = TextBox1.Left Then
            webResize("web1", 0)
        ElseIf TableLayoutPanel1.Left <> TextBox1.Left Then
            webResize("web1", 1)
        End If


    End Sub
    'Toplu Cevirme: "web" / "teks"   , bir karşılığı bulmada eksiklikler varsa düzeltiliyor değiştiriliyor.
    Private Sub Altogether_Convert(ByVal teks As String)
        Dim aString, metin, hex_No As String
        Dim stt, kodSonu, i As Long
        hex_No = Nothing
        i = 1
        metin = Nothing

        ' The wait cursor and progress bar are undone at the converting label, which both the HTML
        ' and the plain-text route reach.
        Cursor = Cursors.WaitCursor
        ProgressBar1.Enabled = True
        ProgressBar1.Visible = True

        ' "web" takes the page shown in WebBrowser1 down the HTML route; any other value takes
        ' TextBox2's text at here1.
        Select Case teks
            Case "web"
                If HtmLongPageToolStripMenuItem.Checked = True And InStr(WebBrowser1.Url.AbsoluteUri, "file:///", CompareMethod.Text) = 0 Then
                    TextBox5.Text = WebBrowser1.Url.AbsoluteUri
                    metin = WebBrowser1.Document.GetElementsByTagName("html")(0).OuterHtml
                    ' Encoding to UTF-8 and decoding again returns the same text for a string
                    ' without unpaired surrogates; b is then cut down to one element.
                    Dim b() As Byte = System.Text.Encoding.UTF8.GetBytes(metin)
                    metin = System.Text.Encoding.UTF8.GetString(b)
                    ReDim b(0)
                Else
                    TextBox5.Text = WebBrowser1.Url.AbsoluteUri
                    metin = WebBrowser1.DocumentText
                    If MessagesMenu.Checked = True Then MsgBox("htm source code was taken from webbrowser..")
                End If
            Case Else
                GoTo here1
        End Select
        Application.DoEvents()

' Reached from the web route and from here1 when TextBox2 holds HTML. The bar's range is set to
' the text length so functionHtmDocumentDüzenleme can show progress by character position.
here:
        If Not CheckBox2.Checked Then CheckBox2.Checked = True
        ProgressBar1.Minimum = 1 : ProgressBar1.Maximum = Len(metin)

        'BUL.. DÜZELT
        If LinkDüzeltmeToolStripMenuItem.Checked = True Then
            ' These are the unnumbered aranan and sonuç values; the numbered ones written by
            ' Button10 (aranan0, sonuç0, ...) are not read here.
            Dim aranan As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "aranan", "")
            Dim cevap As String
            Dim sonuc As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "sonuç", "")
            If MessagesMenu.Checked = True Then
                cevap = MsgBox("Do you want really link regulation?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                ' Any answer but Yes skips the replacement.
                If cevap <> MsgBoxResult.Yes Then GoTo htmDüzenle
            End If

            ' Every occurrence is replaced; an empty search text skips this step.
            If aranan <> "" Then
                metin = Replace(metin, aranan, sonuc)
            End If


        End If
htmDüzenle:
        'Text the structure of html document is recoverred.>>
        metin = functionHtmDocumentDüzenleme(metin)
        ' The HTML route ends here. The result was shown and loaded inside
        ' functionHtmDocumentDüzenleme if CheckBox1 was checked, and the plain-text steps below
        ' are skipped.
        GoTo converting
here1:
        ' TextBox2 text containing <head>, in any letter case, is sent down the HTML route
        ' instead, with CheckBox1 checked so the converted page is shown and loaded.
        metin = TextBox2.Text
        If InStr(1, metin, "<head>", CompareMethod.Text) <> 0 Then CheckBox1.Checked = True : GoTo here
        ' Decodes decimal references, e.g. "&#1040;" becomes ChrW(1040).
        stt = InStr(metin, "&#", CompareMethod.Text)
        If stt Then
            Do
                ' Each reference runs to the first ; after it, and Mid takes kodSonu - stt - 2
                ' digits. In "A&#65;B", stt is 2 and kodSonu is 6, so the digits are "65" and the
                ' text becomes "AAB".
                kodSonu = InStr(stt, metin, ";", CompareMethod.Text)
                If kodSonu > 0 Then
                    ' A hex form such as "&#x41;" or a value ChrW rejects ends up in Catch, and
                    ' every later reference is left undecoded.
                    Try
                        hex_No = Mid(metin, stt + 2, kodSonu - stt - 2)
                        metin = Mid(metin, 1, stt - 1) + ChrW(CInt(hex_No)) + Mid(metin, kodSonu + 1)
                    Catch
                        MsgBox("burada bir farklı bir durum var, unicode karşılık bulmalarda" & vbCrLf & _
                               "Bu kısım aynen bırakılıyor..." & vbCrLf & hex_No)
                        Exit Do
                    End Try

                End If
                ' The new search starts one past stt, after the character just inserted. A &# with
                ' no ; after it is left as it is, and the search moves on.
                stt = InStr(stt + 1, metin, "&#", CompareMethod.Text)
            Loop While stt
        End If

        'burada düzeltme var 
        metin = harfDüzeltme(metin, "evet")

        hex_No = Nothing
        Try
            ' Each character is mapped by karşılıkBulma and appended in order, and the text loses
            ' one character per pass until it is empty. After an error, the part converted so far
            ' is still appended below.
            Do While Len(metin)
                aString = Mid(metin, 1, 1)
                hex_No = hex_No & karşılıkBulma(aString)
                metin = Mid(metin, 2)
            Loop
        Catch
            MsgBox("An error happened here!")
        End Try

        ' The result is added after two blank lines, keeping what TextBox1 already holds.
        TextBox1.AppendText(vbCrLf & vbCrLf & hex_No)
converting:

        ' Common end of both routes: the progress bar is hidden and reset, and the default cursor
        ' is put back.
        ProgressBar1.Visible = False
        ProgressBar1.Maximum = 1
        ProgressBar1.Enabled = False
        Cursor = Cursors.Default
    End Sub
    Private Sub convertButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles convertButton.Click
        ' A page whose address box holds the GalteZa-CONVERTED: mark, in any letter case, is not
        ' converted again.
        If InStr(TextBox5.Text, "GalteZa-CONVERTED:", CompareMethod.Text) = 0 Then
            Altogether_Convert("web")
            WebBrowser1.Focus()
        End If


    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Any error from moving back in history is ignored; the same holds for forward below.
        Try
            WebBrowser1.GoBack()
        Catch

        End Try
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Try
            WebBrowser1.GoForward()
        Catch

        End Try
    End Sub

    Private Sub homeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles homeButton.Click
        ' Navigates to the host name alone, dropping the scheme, path and query of the current
        ' address.
        WebBrowser1.Navigate(WebBrowser1.Url.Host)
    End Sub

    Private Sub saveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveButton.Click
        WebBrowser1.ShowSaveAsDialog()
    End Sub

    Private Sub TextBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.Click
        ' Selecting everything on click lets a new address be typed straight over the old one.
        TextBox5.SelectAll()
    End Sub

    Private Sub TextBox5_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Script error dialogs are suppressed before the typed address is loaded.
            WebBrowser1.ScriptErrorsSuppressed = True
            WebBrowser1.Navigate(TextBox5.Text)
        End If
    End Sub

    Private Sub WebBrowser1_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebBrowser1.Validated
    End Sub

    Private Sub WebBrowser1_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WebBrowser1.Validating
    End Sub
    ''' <summary>
    ''' Maps a string one character at a time with karşılıkBulma, as the plain-text route of
    ''' Altogether_Convert does; an empty string gives "". No return type is declared, so the result
    ''' comes back as Object.
    ''' </summary>
    Private Function teksKarşılıkBulma(ByVal aString As String)
        Dim aString1, son As String
        son = ""
        Do While Len(aString)
            aString1 = Mid(aString, 1, 1)

            son = son & karşılıkBulma(aString1)
            aString = Mid(aString, 2)


        Loop
        teksKarşılıkBulma = son

    End Function

    ''' <summary>
    ''' Converts the letters of an HTML document's text, run by run, as Altogether_Convert converts
    ''' plain text. Tags, comments, character references, script and style content and the parts
    ''' inside &lt;ru&gt;...&lt;/ru&gt; stay as they are.
    ''' </summary>
    Private Function functionHtmDocumentDüzenleme(ByVal aString As String)
        ' The group keeps the markup in the array: text runs at even indexes, markup at odd ones.
        Dim parçalar() As String = RegularExpressions.Regex.Split(aString, "(?is)(<!--.*?-->|<script\b.*?</script>|<style\b.*?</style>|<ru>.*?</ru>|<[^>]*>|&#?\w+;)")
        ' The pattern runs case-insensitively and lets . cross line breaks. Comments, script,
        ' style and ru blocks are listed before the plain tag pattern, so their contents are taken
        ' whole instead of their opening tag alone.
        Dim konum As Integer = 0
        ' Regex.Split puts an empty string between markup pieces that touch and at either end when
        ' markup starts or ends the text, so the even/odd split holds for every input: "<b>Hi</b>"
        ' gives "", "<b>", "Hi", "</b>", "".
        For i As Integer = 0 To UBound(parçalar)
            ' konum counts the characters already passed, so the bar moves by text position.
            ' Math.Min keeps the value within Maximum, which Altogether_Convert sets to the whole
            ' text length before calling.
            ProgressBar1.Value = Math.Min(ProgressBar1.Maximum, ProgressBar1.Minimum + konum)
            konum += Len(parçalar(i))
            ' Each text run gets harfDüzeltme first and the character mapping second, the same
            ' order as the plain-text route.
            If i Mod 2 = 0 Then parçalar(i) = teksKarşılıkBulma(harfDüzeltme(parçalar(i), "evet"))
        Next
        aString = String.Join("", parçalar)
        ' Link rewriting runs on the whole joined document, markup included, and only when the
        ' HTML links option is on.
        If HtmDocLinksToolStripMenuItem.Checked = True Then aString = linkleriDüzeltme(aString)
        ' With CheckBox1 unchecked, the converted HTML is only returned, neither shown nor loaded.
        If CheckBox1.Checked = True Then
            TextBox1.AppendText(vbCrLf & vbCrLf & aString)
            WebBrowser1.DocumentText = aString
            ' convertButton_Click does not convert a page carrying this mark again.
            TextBox5.Text = "GalteZa-CONVERTED:" & TextBox5.Text
            ' WebBrowser1_Navigated offers Save As once for the converted page.
            webbrowserKontrol = 1
        End If
        Return aString
    End Function

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

    End Sub
    Private Sub saveButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles saveButton.MouseEnter
        ' Hovering widens the button to two columns and shows its caption; leaving undoes both.
        ' The home button below is widened the same way, without a caption.
        TableLayoutPanel1.SetColumnSpan(saveButton, 2)
        saveButton.Text = "SAVE"
    End Sub

    Private Sub saveButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles saveButton.MouseLeave
        saveButton.Text = ""
        TableLayoutPanel1.SetColumnSpan(saveButton, 1)
    End Sub

    Private Sub homeButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles homeButton.MouseEnter
        TableLayoutPanel1.SetColumnSpan(homeButton, 2)
    End Sub

    Private Sub homeButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles homeButton.MouseLeave
        TableLayoutPanel1.SetColumnSpan(homeButton, 1)
    End Sub

    Private Sub TextConversionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextConversionToolStripMenuItem.Click

        Dim strTabela As String = _
        vbCrLf & "Write the text at the textbox below. Then click ""Altogether Conversion"" button. The result will be here." & _
        vbCrLf & vbCrLf & "For online türlendirme (conversion)." & _
" Attention: ""just(no conv.)"" checkbox is not selected. Then every letter you write to the textbox will be reflected at the upper textbox." & _
vbCrLf & vbCrLf & "You can stretch (enlarge) the textbox""chr(39)""es by double clicking on them. By ""go back"" button, you can back to normal. "

        TextBox1.AppendText("")
        ' The index is taken before the help text is appended, so the caret can be put back at its
        ' start and that spot scrolled into view.
        Dim stI As Integer = TextBox1.GetFirstCharIndexOfCurrentLine
        TextBox1.AppendText(strTabela)
        TextBox1.SelectionStart = stI
        TextBox1.ScrollToCaret()
        ' The answer decides whether a code list of every clipboard character is built; No is the
        ' default button.
        Dim cevap As String = MsgBox("char ların ascW leri de gösterilsin mi tek tek?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2)
        ' strTabela is reused: from here on it holds the clipboard text, not the help text.
        strTabela = Clipboard.GetText

        Dim kodListesi As String = ""
        Dim dizi As Object = strTabela.ToCharArray
        If cevap = MsgBoxResult.Yes Then
            For i As Integer = 0 To UBound(dizi)
                ' Each line is the character, a space and its AscW code, e.g. "A 65".
                kodListesi &= vbCrLf & dizi(i) & " " & AscW(dizi(i))
            Next
        End If
        ' Val turns the answer into a number, so a cancelled or non-numeric answer gives 0 and the
        ' replacement is refused below; the default 9 is the tab character.
        Dim charKodu As Integer = Val(InputBox("Metinde değiştirilecek Char'ın ASCW Code'u?", , 9))
        Dim boşluk As String = InputBox("Insert edilecek harf veya String?", , "TAB ")
        If charKodu > 0 And boşluk <> "" Then
            ' Every occurrence is replaced: with the defaults, "a", a tab and "b" become "aTAB b".
            strTabela = strTabela.Replace(ChrW(charKodu), boşluk)
        Else
            MsgBox("Verilerde HATA var! Metin aynen kalıyor!")
        End If
        If cevap = MsgBoxResult.Yes Then
            ' The result goes above the existing content of TextBox1, after the code list when one
            ' was requested.
            TextBox1.Text = kodListesi & vbCrLf & vbCrLf & strTabela & vbCrLf & vbCrLf & TextBox1.Text
        Else
            TextBox1.Text = strTabela & vbCrLf & vbCrLf & TextBox1.Text
        End If

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim klasör As Object = OpenFileDialog1.FileName
        ' _CorrectionStr.txt is read from the folder of the last file chosen in OpenFileDialog1,
        ' or, for a name without a folder, from the program's folder, where the run writes it.
        If InStrRev(klasör, "\") > 0 Then klasör = Mid(klasör, 1, InStrRev(klasör, "\") - 1) Else klasör = Application.StartupPath
        Dim text1 As String = My.Computer.FileSystem.ReadAllText(klasör & "\_CorrectionStr.txt")
        ' Entries are read in order. Each holds a search text after a ": -" marker, then a "   -"
        ' marker (three spaces and a dash) and the replacement text.
        Dim instr1 As Integer = InStr(1, text1, ": -", CompareMethod.Text)
        Dim sayaç As Integer = 0, instr2 As Integer = 0
        Dim instr3 As Integer
        Dim aranan, sonuç As String
        Do While instr1 > 0
            instr2 = InStr(instr1 + 3, text1, "   -", CompareMethod.Text)
            ' aranan runs from just after ": -" to three characters before "   -", so the two
            ' characters right before that marker are dropped: with ": -" at 2 and "   -" at 10 it
            ' is characters 5 to 7.
            aranan = Mid(text1, instr1 + 3, instr2 - 2 - instr1 - 3)
            instr1 = InStr(instr2, text1, ": -", CompareMethod.Text)

            If instr1 > 0 Then
                ' The replacement starts after the four-character "   -" marker and ends at the
                ' last carriage return before the next entry's ": -".
                instr3 = InStrRev(text1, vbCr, instr1, CompareMethod.Text)
                If instr3 > 0 Then
                    sonuç = Mid(text1, instr2 + 4, instr3 - instr2 - 4)
                Else
                    MsgBox("sonuç bulunmadı!, bir başkası bulunuyor!")
                    ' With no carriage return, 3 characters are cut before the next ": -" while
                    ' sayaç is below 9, and 4 from then on.
                    If sayaç < 9 Then
                        sonuç = Mid(text1, instr2 + 4, instr1 - 3 - instr2 - 4)

                    Else
                        sonuç = Mid(text1, instr2 + 4, instr1 - 4 - instr2 - 4)
                    End If
                End If
            Else
                ' The last entry's replacement takes the rest of the file.
                sonuç = Mid(text1, instr2 + 4)
            End If
            ' Pairs are stored as numbered values aranan0/sonuç0, aranan1/sonuç1 and so on. A
            ' later run overwrites the same numbers, and higher numbers left by a longer earlier
            ' file remain.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "aranan" & sayaç, aranan)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "sonuç" & sayaç, sonuç)
            sayaç += 1
            ' An empty text has no first or last character to show.
            If aranan <> "" And sonuç <> "" Then MsgBox(sayaç & ":    " & instr2 & "  " & instr3 & "  " & instr1 & " : " & text1.Length & vbCrLf & aranan & vbCrLf & vbCrLf & sonuç & vbCrLf & vbCrLf & Asc(Mid(aranan, 1, 1)) & "     " & Asc(Mid(aranan, aranan.Length, 1)) & vbCrLf & vbCrLf & Asc(Mid(sonuç, 1, 1)) & "     " & Asc(Mid(sonuç, sonuç.Length, 1)))
        Loop
        ' sayaç now holds the number of entries read; the first pair is shown in TextBox3 and
        ' TextBox4.
        Label2.Text = sayaç & "/" & 1 & ": FILE REGULATIONS: Save number?" & 1
        TextBox3.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "aranan" & 0, "")
        TextBox4.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "sonuç" & 0, "")
    End Sub
    'çünkü string kullanılırsa bazı üst üste karakterlerin
    'hepsi sonuç alıyor..? zannediyorum zorunluluktan
    Private Structure search
        Dim textbox As Integer
        Dim uzunluk As Integer
        Dim başlangıç As Long
        ''' <summary>
        ''' VBFixedString fixes the length at 75 only for Visual Basic file records such as FilePut
        ''' and FileGet and for marshalling; in memory the string can be any length.
        ''' </summary>
        <VBFixedString(75)> Dim aranan As String
    End Structure

End Class
