' Handles the form's menu commands. The link-regulation item works as a two-click cycle, driven by
' its Checked state and by whether Panel2 is visible. The first click loads a file and shows the
' saved search and replace strings in TextBox3 and TextBox4. The second click applies that
' replacement to the chosen source and offers to save the result, and a click while the item is
' checked and the panel is hidden turns the mode off. Most other items only flip their check mark;
' some store it as "True" or "False" under the GalteZaKey registry key, and the htm doc links item
' is kept in step with its image and link address items.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Three states decide the branch: with Panel2 shown the replacement runs, with the item
    ''' unchecked the setup runs, and with it checked and the panel hidden the mode is closed. For
    ''' example, a first click on an unchecked item ends with the item checked and Panel2 showing,
    ''' so the next click takes the replacement branch.
    ''' </summary>
    Private Sub LinkDüzeltmeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkDüzeltmeToolStripMenuItem.Click
        If LinkDüzeltmeToolStripMenuItem.Checked = False Or Panel2.Visible = True Then
            Dim oldvar, source, kayd, replacevar As String
            ' Second click: TextBox3 and TextBox4 hold the search and replace text, which the user
            ' may have edited since setup.
            If Panel2.Visible = True Then
                oldvar = TextBox3.Text
                replacevar = TextBox4.Text
                Panel2.Visible = False
                ' Yes takes the text shown in TextBox2; any other answer asks for a file instead.
                kayd = MsgBox("Do you want to take the source code from the the textbox 2 or from the the file? Yes or No..", MsgBoxStyle.YesNo)
                If kayd = vbYes Then
                    source = TextBox2.Text
                    kayd = ""
                Else
                    If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
                        MsgBox("File regulation cancelled!")
                        Exit Sub
                    End If
                    ' Reading from a file here also changes OpenFileDialog1.FileName, which
                    ' becomes the suggested save name at the end. With the TextBox2 choice, the
                    ' suggestion stays at the file opened during setup.
                    source = My.Computer.FileSystem.ReadAllText(OpenFileDialog1.FileName, System.Text.Encoding.UTF8)
                End If
            Else
                ' Checking the item first means every exit below, including a cancelled dialog,
                ' leaves it checked with the panel hidden, so the next click closes the mode
                ' instead of retrying.
                LinkDüzeltmeToolStripMenuItem.Checked = True
                ' The No button is the default, so pressing Enter goes on to the replacement
                ' setup.
                oldvar = MsgBox("If you want Just Copy the file with New name, then Select Yes (Evet, Da)", vbDefaultButton2 + vbYesNo)
                If oldvar = vbYes Then
                    If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
                        MsgBox("File regulation cancelled!")
                        Exit Sub
                    End If
                    oldvar = InputBox("New File Name?", "File Name", OpenFileDialog1.FileName)
                    ' InputBox returns an empty string when cancelled, so cancelling leaves the
                    ' file untouched.
                    If oldvar = "" Then
                        Exit Sub
                    End If
                    ' CopyFile without an overwrite flag throws if the target exists, including
                    ' when the suggested source path is accepted unchanged; nothing is copied then.
                    Try
                        My.Computer.FileSystem.CopyFile(OpenFileDialog1.FileName, oldvar)
                    Catch ex As Exception
                        MsgBox("File not copied! " & ex.Message)
                        Exit Sub
                    End Try
                    oldvar = ""
                    ' Only the copy is made; no text replacement happens on this path.
                    TextBox1.Text = "APPLICATION ACCOMPLISHED!"
                    Exit Sub
                End If
                If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
                    MsgBox("File regulation cancelled!")
                    Exit Sub
                End If
                ' The file is read as UTF-8 and shown in TextBox2, which the next click can use as
                ' its source.
                source = My.Computer.FileSystem.ReadAllText(OpenFileDialog1.FileName, System.Text.Encoding.UTF8)
                ' DoEvents lets the form process pending messages before a possibly large text is
                ' placed in TextBox2.
                Application.DoEvents()
                TextBox2.Text = source
                ' The last saved search and replace strings are recalled; the third argument
                ' supplies an empty string when the value is absent.
                oldvar = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "aranan", "")
                replacevar = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "sonuç", "")
                ' Showing Panel2 with both strings is what routes the next click into the
                ' replacement branch.
                Panel2.Visible = True
                TextBox3.Text = oldvar
                TextBox4.Text = replacevar
                oldvar = Replace(oldvar, vbCr, " *carriageReturn; ")
                oldvar = Replace(oldvar, vbLf, " *lineFeed; ")
                Label2.Text = "ATTENTION PLEASE!: If SEARCH string is long and has carriage return and line feeds then write nullstring to inbox textbox, then after write the SEARCH string to textbox beneath here!"
                oldvar = ""
                If oldvar = Nothing Then
                    Exit Sub
                End If
                TextBox3.Text = replacevar
                replacevar = Replace(replacevar, vbCr, " *carriageReturn; ")
                replacevar = Replace(replacevar, vbLf, " *lineFeed; ")
                Label2.Text = "ATTENTION PLEASE!: If REPLACE string is long and has carriage return and line feeds then write nullstring to this inbox textbox, then after write the REPLACE String to textbox beneath here!"
                Application.DoEvents()
                replacevar = InputBox("new Link!", "Link regulation", replacevar)
                If replacevar = Nothing Then
                    LinkDüzeltmeToolStripMenuItem.Checked = True
                    Exit Sub
                End If
                If oldvar <> Nothing Then
                    oldvar = Replace(oldvar, " *carriageReturn; ", vbCr)
                    oldvar = Replace(oldvar, " *lineFeed; ", vbLf)
                End If
                If replacevar <> Nothing Then
                    replacevar = Replace(replacevar, " *carriageReturn; ", vbCr)
                    replacevar = Replace(replacevar, " *lineFeed; ", vbLf)
                End If
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "aranan", oldvar)
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "sonuç", replacevar)
                LinkDüzeltmeToolStripMenuItem.Checked = True
                Panel2.Visible = False
            End If
            ' Every occurrence of the search text is replaced; for example, with ".htm" and
            ' ".html", "a.htm b.htm" becomes "a.html b.html".
            source = Replace(source, oldvar, replacevar)
            ' TextBox1 shows the result before the save prompt, so it can be checked even if
            ' saving is cancelled.
            TextBox1.Text = source
            ' The opened file's path is suggested, so accepting it overwrites that file; an empty
            ' answer skips saving.
            kayd = InputBox("Save file name!", "File Name", OpenFileDialog1.FileName)
            If kayd = "" Then
                MsgBox("Original file not Changed!")
                Exit Sub
            End If
            ' The False argument overwrites the target rather than appending to it.
            My.Computer.FileSystem.WriteAllText(kayd, source, False)
            TextBox1.AppendText(vbCrLf & "APPLICATION ACCOMPLISHED!")
        Else
            ' Closing the mode resets both the check mark and the panel, so the next click starts
            ' setup again.
            LinkDüzeltmeToolStripMenuItem.Checked = False
            Panel2.Visible = False
            Dim ans As String
            ans = MsgBox("Should the text in textbox2 be saved?", vbDefaultButton2 + vbYesNo, "Save?")
            If ans = vbYes Then
                ' The file in the application folder is overwritten each time, not appended to.
                My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\_linkDüzeltme.txt", TextBox2.Text, False)
            End If
        End If
    End Sub

    Private Sub MessagesMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MessagesMenu.Click
        ' Only the check mark changes here; the state is not written to the registry.
        If MessagesMenu.Checked = False Then
            MessagesMenu.Checked = True
        Else
            MessagesMenu.Checked = False
        End If
    End Sub

    Private Sub YoyudjToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YoyudjToolStripMenuItem.Click
        YoyudjToolStripMenuItem.Checked = Not YoyudjToolStripMenuItem.Checked
    End Sub

    Private Sub HtmLinkAddBulmaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HtmLinkAddBulmaToolStripMenuItem.Click
        HtmLinkAddBulmaToolStripMenuItem.Checked = Not HtmLinkAddBulmaToolStripMenuItem.Checked
    End Sub

    Private Sub HtmLongPageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HtmLongPageToolStripMenuItem.Click
        HtmLongPageToolStripMenuItem.Checked = Not HtmLongPageToolStripMenuItem.Checked
        htmLongPageClick()
    End Sub

    ''' <summary>
    ''' The check mark is flipped first, and the helper then stores that new value and copies it to
    ''' the two child items.
    ''' </summary>
    Private Sub HtmDocLinksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HtmDocLinksToolStripMenuItem.Click
        HtmDocLinksToolStripMenuItem.Checked = Not HtmDocLinksToolStripMenuItem.Checked
        htmDocLinksClick()
    End Sub

    Private Sub İmageAddressAddToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles İmageAddressAddToolStripMenuItem.Click
        İmageAddressAddToolStripMenuItem.Checked = Not İmageAddressAddToolStripMenuItem.Checked
        İmageAddressAddClick()
    End Sub

    Private Sub LinkAddressAddToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkAddressAddToolStripMenuItem.Click
        LinkAddressAddToolStripMenuItem.Checked = Not LinkAddressAddToolStripMenuItem.Checked
        LinkAddressAddClick()
    End Sub

    ' These routines store the state that their caller has already set; they don't toggle it.
    Private Sub htmLongPageClick()
        ' Boolean.ToString writes "True" or "False", the same strings the LinkRegulations and
        ' HtmConvert handlers write as literals.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "htmLongPageMenu", HtmLongPageToolStripMenuItem.Checked.ToString)
    End Sub

    ''' <summary>
    ''' Only the parent's state is written; the two item states it copies into are not stored here.
    ''' </summary>
    Private Sub htmDocLinksClick()
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "htmDocLinksMenu", HtmDocLinksToolStripMenuItem.Checked.ToString)
        ' As in Form1_Load, the two items follow htm doc links.
        İmageAddressAddToolStripMenuItem.Checked = HtmDocLinksToolStripMenuItem.Checked
        LinkAddressAddToolStripMenuItem.Checked = HtmDocLinksToolStripMenuItem.Checked
    End Sub

    ''' <summary>
    ''' For example, unchecking image address while link address is still checked leaves htm doc
    ''' links checked and stores "True"; unchecking both stores "False".
    ''' </summary>
    Private Sub İmageAddressAddClick()
        ' htm doc links stays checked while either of its two items is.
        HtmDocLinksToolStripMenuItem.Checked = İmageAddressAddToolStripMenuItem.Checked Or LinkAddressAddToolStripMenuItem.Checked
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "htmDocLinksMenu", HtmDocLinksToolStripMenuItem.Checked.ToString)
    End Sub

    ''' <summary>
    ''' Both items share one rule, so link address reuses the image address routine.
    ''' </summary>
    Private Sub LinkAddressAddClick()
        İmageAddressAddClick()
    End Sub

    Private Sub RenameFilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenameFilesToolStripMenuItem.Click
        If RenameFilesToolStripMenuItem.Checked = False Then
            RenameFilesToolStripMenuItem.Checked = True
        Else
            RenameFilesToolStripMenuItem.Checked = False
        End If
    End Sub

    Private Sub LinkRegulationsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkRegulationsToolStripMenuItem.Click
        If LinkRegulationsToolStripMenuItem.Checked = False Then
            LinkRegulationsToolStripMenuItem.Checked = True
            ' The setting is stored as the string "True" or "False" under a value named after the
            ' menu item.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "LinkRegulationsToolStripMenuItem", "True")
        Else
            LinkRegulationsToolStripMenuItem.Checked = False
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "LinkRegulationsToolStripMenuItem", "False")
        End If
    End Sub

    Private Sub HtmConvertToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HtmConvertToolStripMenuItem.Click
        If HtmConvertToolStripMenuItem.Checked = False Then
            HtmConvertToolStripMenuItem.Checked = True
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "HtmConvertToolStripMenuItem", "True")
        Else
            HtmConvertToolStripMenuItem.Checked = False
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "HtmConvertToolStripMenuItem", "False")
        End If
    End Sub

    ''' <summary>
    ''' Lists every character of the clipboard text twice, as HTML numeric references and as chr()
    ''' concatenation fragments, and puts both lines above TextBox1's existing text.
    ''' </summary>
    Private Sub TextasciiWToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextasciiWToolStripMenuItem.Click
        Dim cb As String
        Dim k As Integer
        Dim ind As String
        Dim chrind As String
        ' Mid is 1-based, so k runs from 1 to Len(cb).
        k = 1
        cb = Clipboard.GetText
        ' An empty clipboard compares equal to Nothing here, so the post-test loop never runs on
        ' an empty string.
        If cb <> Nothing Then
            ind = Nothing
            chrind = Nothing
            Do
                ' One entry per UTF-16 code unit, so a surrogate pair yields two codes; for
                ' example "A" gives "&#65;A " and " & chr(65)".
                ind = ind & "&#" & AscW(Mid(cb, k, 1)) & ";" & Mid(cb, k, 1) & " "
                chrind = chrind & " & chr(" & AscW(Mid(cb, k, 1)) & ")"
                k += 1
            Loop Until k > Len(cb)
        Else
            MsgBox("There is no text on clipboard (copied)!")
            Exit Sub
        End If
        TextBox1.Text = ind & vbCrLf & chrind & vbCrLf & TextBox1.Text
    End Sub

    Private Sub FiledivisionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FiledivisionToolStripMenuItem.Click
        Dim Selcnt As String
        ' CheckBox2 is checked before the first pass and stays checked after the loop ends.
        CheckBox2.Checked = True
        Do
            Call fileDivision()
            ' No is the default button, so pressing Enter ends the loop after the current file.
            Selcnt = MsgBox("IS THERE ANY MORE FILE?", vbDefaultButton2 + vbYesNo)
        Loop While Selcnt = vbYes
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
    End Sub

    Private Sub ngMenuItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ngMenuItems.Click
    End Sub
End Class
