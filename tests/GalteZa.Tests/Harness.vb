Imports System.Reflection
Imports Microsoft.Win32

''' <summary>
''' Opens the program's window for a test, as the program starts it, and answers its modal
''' dialogs in order from a timer that ticks inside their message loops, as a user would.
''' </summary>
Module Harness
    Private ReadOnly answers As New Queue(Of String)
    ''' <summary>The message of each message box and the prompt of each input box answered.</summary>
    Public ReadOnly Seen As New List(Of String)
    Private WithEvents ticker As New Timer With {.Interval = 50}

    ''' <summary>
    ''' Clears the stored options, sets the direction (RadioButton2 Rus Harf or RadioButton1 Türk
    ''' Harf), the table (RadioButton3 default or RadioButton4 custom) and the letter place
    ''' (RadioButton6 local or RadioButton5 foreign), then opens a new window.
    ''' </summary>
    Function Start(Optional direction As Integer = 2, Optional table As Integer = 3, Optional place As Integer = 6, Optional justNoConv As Boolean = True) As Form1
        Registry.CurrentUser.DeleteSubKeyTree("GalteZaKey", False)
        For Each pair In {({direction, 3 - direction}), ({table, 7 - table}), ({place, 11 - place})}
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "RadioButton" & pair(0), "True")
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "RadioButton" & pair(1), "False")
        Next
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "CheckBox2", justNoConv.ToString)
        Return Reopen()
    End Function

    ''' <summary>Opens a new window against the options stored now.</summary>
    Function Reopen() As Form1
        Seen.Clear()
        answers.Clear()
        ticker.Start()
        Dim f As New Form1
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Queues the answers to the next dialogs: a button's caption for a message box, the text to
    ''' type for an input box or a file dialog, or "Cancel". A dialog with no answer queued gets
    ''' its default button.
    ''' </summary>
    Sub Answer(ParamArray texts() As String)
        For Each t In texts
            answers.Enqueue(t)
        Next
    End Sub

    ''' <summary>
    ''' Altogether Conversion of one text into the emptied upper box, which receives it after a
    ''' blank line; returns what follows that line.
    ''' </summary>
    Function Converted(f As Form1, text As String) As String
        f.TextBox1.Clear()
        f.TextBox2.Text = text
        f.Button1.PerformClick()
        Assert.StartsWith(vbCrLf & vbCrLf, f.TextBox1.Text)
        Return f.TextBox1.Text.Substring(4)
    End Function

    ''' <summary>A path as a user types it in the file dialog, with the backslashes the program splits at.</summary>
    Function Typed(path As String) As String
        Return path.Replace("/", "\")
    End Function

    ''' <summary>A new empty folder under the test output folder.</summary>
    Function NewFolder(name As String) As String
        Dim path = Application.StartupPath & "/" & name
        If Directory.Exists(path) Then Directory.Delete(path, True)
        Directory.CreateDirectory(path)
        Return path
    End Function

    ''' <summary>Raises a control's event as the user's keyboard or mouse does, e.g. Raise(box, "OnKeyDown", New KeyEventArgs(Keys.Return)).</summary>
    Sub Raise(c As Control, method As String, e As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {e})
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs) Handles ticker.Tick
        Dim dialog As Form = Nothing
        For Each f As Form In Application.OpenForms
            If f.Modal AndAlso f.Visible Then dialog = f
        Next
        If dialog Is Nothing Then Return
        Dim controls = All(dialog)
        Dim message = dialog.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim entry = controls.OfType(Of TextBoxBase).FirstOrDefault
        Dim file = controls.OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
        Dim answer As String = If(answers.Count > 0, answers.Dequeue, Nothing)
        If message IsNot Nothing Then
            Seen.Add(message.GetValue(dialog))
        Else
            Seen.Add(String.Join(" ", controls.OfType(Of Label).Select(Function(l) l.Text)))
        End If
        Dim button As Button
        If answer = "Cancel" OrElse (message IsNot Nothing AndAlso answer IsNot Nothing) Then
            button = controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = answer)
        Else
            If answer IsNot Nothing AndAlso file IsNot Nothing Then file.Text = answer
            If answer IsNot Nothing AndAlso file Is Nothing AndAlso entry IsNot Nothing Then entry.Text = answer
            button = controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = "OK" Or b.Text = "Open" Or b.Text = "Yes")
        End If
        ' A dialog with no such button, such as an error report, is closed.
        If button Is Nothing Then dialog.Close() Else button.PerformClick()
    End Sub

    Private Function All(c As Control) As List(Of Control)
        Dim list As New List(Of Control)
        For Each child As Control In c.Controls
            list.Add(child)
            list.AddRange(All(child))
        Next
        Return list
    End Function
End Module
