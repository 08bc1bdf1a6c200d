''' <summary>Jobs 2, 4 to 7 and 11 to 13: the text jobs, as a user runs them.</summary>
Public Class TextJobTests
    <Fact>
    Sub LiveConversionWhileTyping()
        ' With CheckBox2 stored unchecked, each letter added to the lower box is converted into
        ' the upper box at once.
        Using f = Start(justNoConv:=False)
            ' The letters are converted one at a time, y to й, a to а and u to у, giving йау
            ' before any correction.
            For Each c In "yau"
                f.TextBox2.AppendText(c)
            Next
            Assert.Equal("йау", f.TextBox1.Text)
            ' Return runs the multi-letter corrections (yaw -> яу) and saves the lower box.
            Raise(f.TextBox2, "OnKeyDown", New KeyEventArgs(Keys.Return))
            Assert.Equal("яу", f.TextBox1.Text)
            ' The lower box is saved as typed, in Latin letters, to textbox2.txt in the start
            ' folder.
            Assert.Equal("yau", File.ReadAllText(Application.StartupPath & "/textbox2.txt"))
            ' Backspace after Return takes only the mirrored line feed off the upper box.
            f.TextBox2.AppendText(vbCrLf)
            ' Setting the text after the line feed replaces the whole lower box. The upper box
            ' keeps the corrected яу, and shortening the text to ya leaves я.
            f.TextBox2.Text = "yau"
            Assert.Equal("яу", f.TextBox1.Text)
            f.TextBox2.Text = "ya"
            Assert.Equal("я", f.TextBox1.Text)
        End Using
        ' The saved text is removed, so StartTests and later windows do not restore it.
        File.Delete(Application.StartupPath & "/textbox2.txt")
    End Sub

    <Fact>
    Sub DirectionAndPlaceOptionsAreStoredAndRestored()
        Using f = Start()
            ' Türk Harf, foreign letters and an unchecked CheckBox2 are set, while the table stays
            ' on the default RadioButton3.
            f.RadioButton1.PerformClick()
            f.RadioButton5.PerformClick()
            Raise(f.CheckBox2, "OnClick", EventArgs.Empty)
        End Using
        Using f = Reopen()
            Assert.True(f.RadioButton1.Checked And f.RadioButton3.Checked And f.RadioButton5.Checked)
            Assert.False(f.CheckBox2.Checked)
            ' Türk Harf, foreign: Я gives its foreign letter, and ю, whose foreign letter is its
            ' local one, gives ü.
            f.CheckBox2.Checked = True
            Assert.Equal("Cü", Converted(f, "Яю"))
        End Using
    End Sub

    <Fact>
    Sub CustomDesignSavesTheTableThatCustomUses()
        ' The custom table file is removed, so the final assertion can only see what this test
        ' saves.
        File.Delete(Application.StartupPath & "/türkçeRus1.txt")
        Using f = Start()
            ' The first click shows the table in the upper box and turns Button2 into SAVE!. Rows
            ' look like -a,а,+.
            f.Button2.PerformClick()
            Assert.Equal("SAVE!", f.Button2.Text)
            Assert.Contains("-a,а,+", f.TextBox1.Text)
            ' The row for a is edited so that its Cyrillic а becomes ä, and the two OK answers
            ' close the save dialogs.
            f.TextBox1.Text = f.TextBox1.Text.Replace("-a,а,+", "-a,ä,+")
            Answer("OK", "OK")
            f.Button2.PerformClick()
            Assert.Equal("New Custom correspondence files Saved!", Seen.Last)
            ' Kırım Harf is typed as the custom letters' name and becomes RadioButton1's caption.
            ' RadioButton4 then selects the custom table.
            Answer("Kırım Harf")
            f.CustomLetterToolStripMenuItem.PerformClick()
            f.RadioButton4.PerformClick()
            Assert.Equal("Kırım Harf", f.RadioButton1.Text)
            ' bal gives бäл, which shows that the custom table now in use holds the edited row.
            Assert.Equal("бäл", Converted(f, "bal"))
            ' Without its summary line the table is saved whole.
            f.Button2.PerformClick()
            ' The text is cut at the TrRs = summary line, and saving must still succeed and keep
            ' the edited row.
            f.TextBox1.Text = f.TextBox1.Text.Substring(0, f.TextBox1.Text.IndexOf("TrRs = "))
            Answer("OK", "OK")
            f.Button2.PerformClick()
            Assert.Equal("New Custom correspondence files Saved!", Seen.Last)
            Assert.Contains("-a,ä,+", File.ReadAllText(Application.StartupPath & "/türkçeRus1.txt"))
        End Using
    End Sub

    <Fact>
    Sub EnlargeGoBackResetAndOff()
        Using f = Start()
            f.TextBox1.Text = "üst"
            f.TextBox2.Text = "alt"
            ' Double-clicking the upper box widens it and turns Button3 into go back. Clicking
            ' Button3 restores the width and sets its caption to Reset.
            Dim width = f.TextBox1.Width
            Raise(f.TextBox1, "OnDoubleClick", EventArgs.Empty)
            Assert.True(f.TextBox1.Width > width)
            Assert.Equal("go back", f.Button3.Text)
            f.Button3.PerformClick()
            Assert.Equal(width, f.TextBox1.Width)
            Assert.Equal("Reset", f.Button3.Text)
            Dim top = f.TextBox2.Top
            ' Double-clicking the lower box moves it up to the upper box's top, and go back
            ' returns it to where it was.
            Raise(f.TextBox2, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal(f.TextBox1.Top, f.TextBox2.Top)
            f.Button3.PerformClick()
            Assert.Equal(top, f.TextBox2.Top)
            ' Reset empties both boxes, and Button4 closes the window and disposes it.
            f.Button3.PerformClick()
            Assert.Equal("", f.TextBox1.Text & f.TextBox2.Text)
            f.Button4.PerformClick()
            Assert.True(f.IsDisposed)
        End Using
    End Sub

    <Fact>
    Sub SearchWithCtrlFAndF12()
        Using f = Start()
            ' bir stands at offsets 0, 8 and 15.
            f.TextBox2.Text = "bir iki bir üç bir"
            Answer("bir")
            ' Ctrl+F selects the first hit at 0 and reports the count of 3. Each F12 then steps to
            ' the next hit, at 8 and then 15, even when pressed in the upper box.
            Raise(f.TextBox2, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.F))
            Assert.Equal(0, f.TextBox2.SelectionStart)
            Assert.Contains("Totaly 3 'bir' search word found", Seen)
            Raise(f.TextBox2, "OnKeyDown", New KeyEventArgs(Keys.F12))
            Assert.Equal(8, f.TextBox2.SelectionStart)
            Raise(f.TextBox1, "OnKeyDown", New KeyEventArgs(Keys.F12))
            Assert.Equal(15, f.TextBox2.SelectionStart)
            ' F12 after the box is emptied steps on, and the hits' file is free for the next search.
            f.TextBox2.Clear()
            Raise(f.TextBox2, "OnKeyDown", New KeyEventArgs(Keys.F12))
            ' A new search in the upper box selects its three-letter hit there.
            f.TextBox1.Text = "iki"
            Answer("iki")
            Raise(f.TextBox1, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.F))
            Assert.Equal(3, f.TextBox1.SelectionLength)
            ' An empty search word is refused with No entry!.
            Answer("")
            Raise(f.TextBox1, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.F))
            Assert.Equal("No entry!", Seen.Last)
        End Using
    End Sub

    <Fact>
    Sub LinkDüzeltmeCopiesAFileUnderANewName()
        Dim folder = NewFolder("linkcopy")
        File.WriteAllText(folder & "/a.htm", "<a href=""eski.htm"">x</a>")
        Using f = Start()
            ' Yes picks copying, and the next two answers are the source path and the new name.
            Answer("Yes", Typed(folder & "/a.htm"), Typed(folder & "/b.htm"))
            f.LinkDüzeltmeToolStripMenuItem.PerformClick()
            Assert.Equal("APPLICATION ACCOMPLISHED!", f.TextBox1.Text)
        End Using
        Assert.Equal("<a href=""eski.htm"">x</a>", File.ReadAllText(folder & "/b.htm"))
        ' Copying onto an existing file, such as the suggested source itself, copies nothing.
        File.WriteAllText(folder & "/b.htm", "b")
        Using f = Start()
            Answer("Yes", Typed(folder & "/a.htm"), Typed(folder & "/b.htm"))
            f.LinkDüzeltmeToolStripMenuItem.PerformClick()
            ' The target already exists, so nothing is copied, the upper box stays empty and the
            ' target keeps its content.
            Assert.StartsWith("File not copied!", Seen.Last)
            Assert.Equal("", f.TextBox1.Text)
        End Using
        Assert.Equal("b", File.ReadAllText(folder & "/b.htm"))
    End Sub

    <Fact>
    Sub LinkDüzeltmeReplacesInAFileAndSavesItUnderAGivenName()
        Dim folder = NewFolder("linkreplace")
        File.WriteAllText(folder & "/a.htm", "<a href=""eski.htm"">x</a>")
        Using f = Start()
            ' No picks replacing. The chosen file opens in the lower box, and Panel2 shows
            ' TextBox3 and TextBox4 for the search and replacement text.
            Answer("No", Typed(folder & "/a.htm"))
            f.LinkDüzeltmeToolStripMenuItem.PerformClick()
            Assert.True(f.Panel2.Visible)
            Assert.Equal("<a href=""eski.htm"">x</a>", f.TextBox2.Text)
            f.TextBox3.Text = "eski.htm"
            f.TextBox4.Text = "yeni.htm"
            ' OK stores the pair and runs the replace; the source is the lower box.
            Answer("Yes", Typed(folder & "/c.htm"))
            f.Button6.PerformClick()
            Assert.StartsWith("<a href=""yeni.htm"">x</a>", f.TextBox1.Text)
            ' The search text is stored under aranan.
            Assert.Equal("eski.htm", My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "aranan", ""))
        End Using
        Assert.Equal("<a href=""yeni.htm"">x</a>", File.ReadAllText(folder & "/c.htm"))
    End Sub

    <Fact>
    Sub TextAsciiWListsTheClipboardCodes()
        Using f = Start()
            Clipboard.SetText("Aя")
            f.TextasciiWToolStripMenuItem.PerformClick()
            ' Each clipboard character is listed as its numeric entity followed by the character
            ' itself, A as &#65; and я as &#1103;. A line of chr calls with the same codes
            ' follows.
            Assert.StartsWith("&#65;A &#1103;я " & vbCrLf & " & chr(65) & chr(1103)" & vbCrLf, f.TextBox1.Text)
            Clipboard.Clear()
            f.TextBox1.Clear()
            f.TextasciiWToolStripMenuItem.PerformClick()
            ' With an empty clipboard, only the message appears and the upper box stays empty.
            Assert.Equal("There is no text on clipboard (copied)!", Seen.Last)
            Assert.Equal("", f.TextBox1.Text)
        End Using
    End Sub

    <Fact>
    Sub HelpMenu()
        Using f = Start()
            Clipboard.SetText("a" & vbTab & "b")
            Answer("No")
            f.TextConversionToolStripMenuItem.PerformClick()
            ' The tab is shown as TAB followed by a space, and No skips the code list, leaving the
            ' text followed by the help.
            Assert.StartsWith("aTAB b" & vbCrLf & vbCrLf, f.TextBox1.Text)
            Assert.Contains("Altogether Conversion", f.TextBox1.Text)
            ' Yes lists the codes; a code above 255, such as ğ's, is replaced too.
            Clipboard.SetText("ağaç dağ")
            ' Yes lists each character's code, ğ as 287. The answers 287 and g replace every ğ, so
            ' ağaç dağ becomes agaç dag, and ç is kept.
            Answer("Yes", "287", "g")
            f.TextConversionToolStripMenuItem.PerformClick()
            Assert.StartsWith(vbCrLf & "a 97" & vbCrLf & "ğ 287", f.TextBox1.Text)
            Assert.Contains(vbCrLf & vbCrLf & "agaç dag" & vbCrLf & vbCrLf, f.TextBox1.Text)
            f.ActionsToolStripMenuItem.PerformClick()
            ' Actions shows a message containing #Bölüm;, and AppStartUp shows the start folder.
            Assert.Contains("#Bölüm;", Seen.Last)
            f.AppStartUpToolStripMenuItem.PerformClick()
            Assert.Equal(Application.StartupPath, Seen.Last)
            Clipboard.SetData(DataFormats.Rtf, "{\rtf1\ansi {\b kalin} metin\par}")
            ' The rich text control shows the clipboard's RTF in RichTextBox1 in place of
            ' TextBox2, and puts the raw RTF in the upper box. A second click switches back.
            f.RichTextControlToolStripMenuItem.PerformClick()
            Assert.True(f.RichTextBox1.Visible And Not f.TextBox2.Visible)
            Assert.Contains("kalin metin", f.RichTextBox1.Text)
            Assert.StartsWith("{\rtf1", f.TextBox1.Text)
            f.RichTextControlToolStripMenuItem.PerformClick()
            Assert.True(f.TextBox2.Visible And Not f.RichTextBox1.Visible)
        End Using
    End Sub
End Class
