Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Takes the whole HTML text and returns it after all enabled rewrites, with unchanged text
    ''' where nothing matched. No return type is declared, so callers receive the string typed as
    ''' Object. Prompts and message boxes can appear during the call, so it must run on the UI
    ''' thread.
    ''' </summary>
    Private Function linkleriDüzeltme(ByVal aString As String)
        Dim imgLinkName As String
        ' Host, aPath and aPath1 start empty on every call and are filled at the first relative
        ' link that needs them, so later links in the same call reuse the answer instead of asking
        ' again.
        Dim Host As String = Nothing
        Dim aPath As String = Nothing
        Dim aPath1 As String
        Dim imgLength As Integer
        Dim aStart As Long
        ' Trace text, filled only while the report menu item is checked; it is written to a file
        ' at the end of the call.
        Dim result As String = Nothing


        ' The image section runs under "image address add", the sections after it under "link
        ' address add". With both off, the text comes back unchanged and no report is written.
        If İmageAddressAddToolStripMenuItem.Checked = True Then

            '############## <img link

            If InStr(1, aString, "<img", CompareMethod.Text) > 0 Or InStr(1, aString, "<IMG", CompareMethod.Text) > 0 Then

                ' CompareMethod.Text ignores letter case, so both searches return the same
                ' position; aStart ends up at the first img tag written in any case.
                If InStr(aString, "<IMG", CompareMethod.Text) > 0 And InStr(aString, "<IMG", CompareMethod.Text) < InStr(aString, "<img", CompareMethod.Text) Then aStart = InStr(aString, "<IMG", CompareMethod.Text) Else aStart = InStr(aString, "<img", CompareMethod.Text)

                Do

                    ' Both searches start after aStart, and the src= must come before the next
                    ' ">", so only an attribute inside this tag counts. If no ">" follows, InStr
                    ' gives 0 and the tag is skipped. This also keeps the length computed a few
                    ' lines below positive.
                    If InStr(aStart + 1, aString, "src=", CompareMethod.Text) > 0 And InStr(aStart + 1, aString, "src=", CompareMethod.Text) < InStr(aStart + 1, aString, ">", CompareMethod.Text) Then

                        If HtmLinkAddBulmaToolStripMenuItem.Checked = True Then result += vbCrLf & "<img" & Mid(aString, aStart, 100)
                        ' From here on aStart points at the "s" of "src=", which the splices and
                        ' the next tag search below rely on.
                        aStart = InStr(aStart + 1, aString, "src=", CompareMethod.Text)

                        ' Takes the text from "src=" through the closing ">" of the tag; the steps
                        ' below trim it to the value alone.
                        imgLinkName = Mid(aString, aStart, InStr(aStart, aString, ">", CompareMethod.Text) - aStart + 1)

                        If HtmLinkAddBulmaToolStripMenuItem.Checked = True Then result += vbCrLf & Mid(aString, aStart, 100)

                        If InStr(6, imgLinkName, " ", CompareMethod.Text) > 0 Then
                            ' Cuts before the first space after `src=`, and a quoted value also
                            ' drops its closing quote. Example: `src="a.gif" alt="x">` has its
                            ' space at 12, so this gives `src="a.gif`; `src=a.gif alt="x">` gives
                            ' `src=a.gif`.
                            imgLinkName = Mid(imgLinkName, 1, InStr(6, imgLinkName, " ", CompareMethod.Text) - 1)
                            If Mid(imgLinkName, 5, 1) = """" Then imgLinkName = Mid(imgLinkName, 1, Len(imgLinkName) - 1)
                        Else
                            ' Without a space, the value ends before ">", again without a closing
                            ' quote or a self-closing "/": `src="a.gif">` also gives `src="a.gif`,
                            ' and `src=a.gif>` gives `src=a.gif`.
                            imgLinkName = Mid(aString, aStart, InStr(aStart, aString, ">", CompareMethod.Text) - aStart)
                            If Mid(imgLinkName, 5, 1) = """" Or Mid(imgLinkName, Len(imgLinkName), 1) = "/" Then imgLinkName = Mid(imgLinkName, 1, Len(imgLinkName) - 1)
                        End If

                        ' Length of the old "src=" text as it stands in aString, measured before
                        ' any rewrite; each splice uses it to skip exactly the old text.
                        imgLength = Len(imgLinkName)

                        ' Values containing "://" anywhere are treated as absolute and left
                        ' untouched; only relative values go on.
                        If InStr(imgLinkName, "://", CompareMethod.Text) = 0 Then

                            ' In VB a string equal to "" also compares equal to Nothing, so a
                            ' cancelled or empty host prompt is asked again at the next relative
                            ' link.
                            If Host = Nothing Then
                                ' The browser's host is used only while the browser panel is
                                ' shown with a page in it; otherwise the user is asked.
                                If TableLayoutPanel1.Visible = True AndAlso WebBrowser1.Url IsNot Nothing AndAlso Not WebBrowser1.Url.Host = Nothing Then

                                    ' If reading the browser's host throws, a message is shown and
                                    ' Host stays empty.
                                    Try
                                        Host = WebBrowser1.Url.Host
                                    Catch
                                        MsgBox("error at webbrowser's host address!")
                                    End Try

                                Else

                                    ' The last entered host is kept under
                                    ' HKEY_CURRENT_USER\GalteZaKey, value webHost. The literal is
                                    ' the default when that value is missing.
                                    Host = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "webHost", "www.samplehost.example")

                                    ' The box is pre-filled with the stored host; pressing Cancel
                                    ' returns an empty string.
                                    Host = InputBox("Enter the host address of the thedocument at the textbox as 'www.samplehost.example'" _
                                                , "Host address of the htm document", Host, , )

                                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "webHost", Host)
                                    Host = Replace(Host, "http://", Nothing, 1, -1, CompareMethod.Binary)

                                End If
                            End If

                            ' Any exception in the rewrite, for example Mid given a start of 0 or
                            ' a negative length, is swallowed. Each branch assigns aString last,
                            ' so a failing tag leaves the text as it was and the loop moves on.
                            Try
                                ' ##### IF THE LİNKNAME FOUND

                                '-***************
                                If InStr(imgLinkName, "../", CompareMethod.Text) <> 0 Then


                                    ' aPath is asked for once per call and then reused by all
                                    ' later "../" images. An empty answer counts as Nothing and is
                                    ' asked again.
                                    If aPath = Nothing Then
                                        aPath = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "webPath", "/kazavat/savas")

                                        aPath = InputBox("Enter the path of thethe images of the document at the textbox as '/kazavat/savas'" _
                                              , "Path of the images", aPath, , )
                                        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "webPath", aPath)

                                    End If

                                    ' A quoted value keeps its own closing quote; an unquoted one
                                    ' gets quotes.
                                    If Mid(imgLinkName, 5, 1) = """" Then
                                        imgLinkName = "rc=" & """" & "http://" & Host & aPath & Mid(imgLinkName, InStr(imgLinkName, "../", CompareMethod.Text) + 2)
                                    Else

                                        imgLinkName = "rc=" & """" & "http://" & Host & aPath & Mid(imgLinkName, InStr(imgLinkName, "../", CompareMethod.Text) + 2) & """"

                                    End If

                                    ' Removes the "&#None;" marker that the "./" branch stores for
                                    ' an empty path. aPath is read from the same registry value,
                                    ' so it can hold that marker here too.
                                    imgLinkName = Replace(imgLinkName, "&#None;", "", 1, 1, CompareMethod.Text)

                                    ' Keeps everything up to and including aStart, then resumes
                                    ' right after the old value, at its closing quote if it has one.
                                    aString = Mid(aString, 1, aStart) & imgLinkName & Mid(aString, aStart + imgLength)

                                    '-***************

                                ElseIf InStr(imgLinkName, "./", CompareMethod.Text) <> Nothing Then


                                    ' "../" contains "./", so this branch only sees values with
                                    ' "./" but no "../".
                                    If aPath = Nothing Then

                                        aPath = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "webPath", "/kazavat/savas")


                                        ' The stored marker is shown as an empty box rather than
                                        ' as its literal text.
                                        If aPath = "&#None;" Then aPath = ""

                                        aPath = InputBox("Enter the additive path of image if needed.. for example: '/kazavat/savas'" _
                                            , "Path of the images", aPath, , )

                                        ' An empty answer is kept as the marker so that aPath is
                                        ' not empty. Otherwise the Nothing test would ask again
                                        ' for every later "./" image. The Replace below strips the
                                        ' marker from the built URL.
                                        If aPath = Nothing Then aPath = "&#None;"
                                        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "webPath", aPath)

                                    End If
                                    If Mid(imgLinkName, 5, 1) = """" Then
                                        imgLinkName = "src=" & """" & "http://" & Host & aPath & Mid(imgLinkName, InStr(imgLinkName, "./", CompareMethod.Text) + 1)
                                    Else

                                        imgLinkName = "src=" & """" & "http://" & Host & aPath & Mid(imgLinkName, InStr(imgLinkName, "./", CompareMethod.Text) + 1) & """"

                                    End If

                                    imgLinkName = Replace(imgLinkName, "&#None;", "", 1, 1, CompareMethod.Text)

                                    ' Replaces exactly imgLength characters starting at aStart, the
                                    ' whole "src=" included; a quoted value's closing quote stays.
                                    aString = Mid(aString, 1, aStart - 1) & imgLinkName & Mid(aString, aStart + imgLength)

                                Else

                                    ' A value containing "#" anywhere is left as it is.
                                    ' imgLinkName still equals the cut text, so the splice below
                                    ' writes back identical text.
                                    If InStr(imgLinkName, "#", CompareMethod.Text) <> Nothing Then

                                    ElseIf InStr(imgLinkName, "src=""", CompareMethod.Text) > 0 And Mid(imgLinkName, Len("src=""") + 1, 1) <> "/" Then


                                        imgLinkName = Mid(imgLinkName, 1, InStr(imgLinkName, "src=", CompareMethod.Text) - 1) & "src=" & """" & "http://" & Host & "/" & Mid(imgLinkName, InStr(imgLinkName, "src=""", CompareMethod.Text) + Len("src="""))


                                    ElseIf InStr(imgLinkName, "src=""", CompareMethod.Text) = 0 And Mid(imgLinkName, Len("src=""") + 1, 1) <> "/" Then
                                        imgLinkName = Mid(imgLinkName, 1, InStr(imgLinkName, "src=", CompareMethod.Text) - 1) & "src=" & """" & "http://" & Host & "/" & Mid(imgLinkName, InStr(imgLinkName, "src=""", CompareMethod.Text) + Len("src=""")) & """"

                                    ElseIf InStr(imgLinkName, "src=""/", CompareMethod.Text) <> Nothing Then
                                        imgLinkName = Mid(imgLinkName, 1, InStr(imgLinkName, "src=", CompareMethod.Text) - 1) & "src=" & """" & "http://" & Host & Mid(imgLinkName, InStr(imgLinkName, "/", CompareMethod.Text))

                                    ElseIf InStr(imgLinkName, "src=/", CompareMethod.Text) <> Nothing Then
                                        imgLinkName = Mid(imgLinkName, 1, InStr(imgLinkName, "src=", CompareMethod.Text) - 1) & "src=""http://" & Host & Mid(imgLinkName, InStr(imgLinkName, "/", CompareMethod.Text)) & """"

                                    End If

                                    ' Replaces imgLength characters starting at aStart. A quoted
                                    ' value's closing quote lies just past that range and stays.
                                    aString = Mid(aString, 1, aStart - 1) & imgLinkName & Mid(aString, aStart + imgLength)

                                    ' Logs 100 characters from aStart after the rewrite, next to
                                    ' the before text logged earlier.
                                    If HtmLinkAddBulmaToolStripMenuItem.Checked = True Then result += vbCrLf & Mid(aString, aStart, 100) & vbCrLf

                                End If

                            Catch
                            End Try

                        End If
                    End If

                    ' The next img search starts after aStart, which is now at "src=" or still at
                    ' the tag start. Text before aStart is never changed by a splice, so positions
                    ' there stay valid.
                    If InStr(aStart + 1, aString, "<IMG", CompareMethod.Text) > 0 And InStr(aStart + 1, aString, "<IMG", CompareMethod.Text) < InStr(aStart + 1, aString, "<img", CompareMethod.Text) Then aStart = InStr(aStart + 1, aString, "<IMG", CompareMethod.Text) Else aStart = InStr(aStart + 1, aString, "<img", CompareMethod.Text)

                Loop While aStart > 0

            End If

            ' The separator is added even when no image was found, so the report is non-empty
            ' whenever this section runs.
            result += vbCrLf & vbCrLf
        End If

        ' Four scans follow in order: "<a" tags, escaped href=\ values, "<link" tags and "<form"
        ' tags. Each scan works on the text as the previous one left it.
        If LinkAddressAddToolStripMenuItem.Checked = True Then

            '############## <d a href=

            aPath1 = Nothing

            ' Case-insensitive "<a" also matches "<A" and any tag whose name starts with "a", such
            ' as "<area" or "<abbr".
            If InStr(1, aString, "<a", CompareMethod.Text) > 0 Then

                aStart = InStr(1, aString, "<a", CompareMethod.Text)


                Do
                    ' Cleared so that a tag with no ">" after it has empty text and skips the src=
                    ' step below.
                    imgLinkName = ""

                    If InStr(aStart + 1, aString, ">", CompareMethod.Text) > 0 Then
                        ' The whole tag, from "<" through ">".
                        imgLinkName = Mid(aString, aStart, InStr(aStart + 1, aString, ">", CompareMethod.Text) - aStart + 1)
                    End If

                    ' Host is shared with the image section; once it is set, no prompt appears.
                    ' Unlike that section, this prompt offers a fixed default and nothing is read
                    ' from or saved to the registry.
                    If Host = Nothing Then

                        If TableLayoutPanel1.Visible = True AndAlso WebBrowser1.Url IsNot Nothing AndAlso Not WebBrowser1.Url.Host = Nothing Then


                            Try
                                Host = WebBrowser1.Url.Host
                            Catch
                                MsgBox("error at webbrowser's host address!")
                            End Try

                        Else

                            Host = InputBox("Enter the host address of the the document at the textbox" _
                                                , "Host address of the htm document", "www.samplehost.example", , )
                            Host = Replace(Host, "http://", Nothing, 1, -1, CompareMethod.Binary)

                        End If
                    End If

                    If InStr(imgLinkName, "src=", CompareMethod.Text) > 0 Then

                        imgLength = imgLinkName.Length
                        imgLinkName = Replace(imgLinkName, "src='/", "src='http://" & Host & "/", 1, -1, CompareMethod.Text)
                        aString = Mid(aString, 1, aStart - 1) & imgLinkName & Mid(aString, aStart + imgLength)

                        ' Integer Nothing is 0; the length is reset so the href handling below
                        ' sets its own.
                        imgLength = Nothing

                    End If

                    imgLinkName = ""

                    ' `<> Nothing` compares with 0. The href= must lie before the next ">", so it
                    ' belongs to this tag.
                    If InStr(aStart + 1, aString, "href=", CompareMethod.Text) <> Nothing And InStr(aStart + 1, aString, "href=", CompareMethod.Text) < InStr(aStart + 1, aString, ">", CompareMethod.Text) Then

                        If HtmLinkAddBulmaToolStripMenuItem.Checked = True Then result += vbCrLf & "<a= " & Mid(aString, aStart, 100)

                        ' aStart now points at the "h" of "href=".
                        aStart = InStr(aStart + 1, aString, "href=", CompareMethod.Text)
                        If HtmLinkAddBulmaToolStripMenuItem.Checked = True Then result += vbCrLf & Mid(aString, aStart, 100)

                        imgLinkName = Mid(aString, aStart, InStr(aStart, aString, ">", CompareMethod.Text) - aStart + 1)

                        ' "href=" is five characters, so character 6 is the first character of the
                        ' value. A space search from 4 cannot stop inside "href=".
                        If InStr(4, imgLinkName, " ", CompareMethod.Text) > 0 Then
                            ' As in the image section, the value is cut before the first space, and
                            ' a quoted value also drops its closing quote.
                            imgLinkName = Mid(imgLinkName, 1, InStr(4, imgLinkName, " ", CompareMethod.Text) - 1)
                            If Mid(imgLinkName, 6, 1) = """" Then imgLinkName = Mid(imgLinkName, 1, Len(imgLinkName) - 1)
                        Else
                            imgLinkName = Mid(aString, aStart, InStr(aStart, aString, ">", CompareMethod.Text) - aStart)
                            If Mid(imgLinkName, 6, 1) = """" Or Mid(imgLinkName, Len(imgLinkName), 1) = "/" Then imgLinkName = Mid(imgLinkName, 1, Len(imgLinkName) - 1)
                        End If

                        ' Length of the old "href=" text, used by the splices to skip exactly that
                        ' many characters.
                        imgLength = Len(imgLinkName)

                        If InStr(imgLinkName, "://", CompareMethod.Text) = Nothing Then

                            ' If Host is still empty, for example after a cancelled prompt, only a
                            ' message appears and the rewrite goes ahead with the empty host.
                            If Host = Nothing Then
                                MsgBox("THERE İS PROBLEM HERE, FİX İT!")
                            End If

                            Try
                                If InStr(imgLinkName, "../", CompareMethod.Text) <> Nothing Then
                                    ' aPath1 is reset before each link scan, so the additive path
                                    ' is asked for once per scan, and again after an empty answer.
                                    If aPath1 = Nothing Then


                                        ' The default is the image path chosen earlier in this
                                        ' call, if the image section set one.
                                        aPath1 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "webPath1", aPath)

                                        aPath1 = InputBox("Enter the additive link path" _
                                                                  , "Additive Link Path", aPath1, , )
                                        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "webPath1", aPath1)

                                    End If

                                    ' A quoted value keeps its own closing quote; an unquoted one
                                    ' gets quotes.
                                    If Mid(imgLinkName, 6, 1) = """" Then


                                        imgLinkName = "ref=" & """" & "http://" & Host & aPath1 & Mid(imgLinkName, InStr(imgLinkName, "../", CompareMethod.Text) + 2)

                                    Else

                                        imgLinkName = "ref=" & """" & "http://" & Host & aPath1 & Mid(imgLinkName, InStr(imgLinkName, "../", CompareMethod.Text) + 2) & """"

                                    End If

                                    imgLinkName = Replace(imgLinkName, "&#None;", "", 1, 1, CompareMethod.Text)
                                    ' The "h" at aStart is kept, so the new text starts with "ref=".
                                    aString = Mid(aString, 1, aStart) & imgLinkName & Mid(aString, aStart + imgLength)

                                ElseIf InStr(imgLinkName, "./", CompareMethod.Text) <> Nothing Then

                                    If aPath1 = Nothing Then

                                        aPath1 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "webPath1", aPath)


                                        ' The "&#None;" marker stands for an empty path; it is
                                        ' shown empty here and stored again below when the answer
                                        ' is empty, so later "./" links in this scan are not asked
                                        ' for again.
                                        If aPath1 = "&#None;" Then aPath1 = ""

                                        aPath1 = InputBox("Enter the additive link path" _
                                                                 , "Additive Link Path", aPath1, , )

                                        If aPath1 = Nothing Then aPath1 = "&#None;"

                                        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "webPath1", aPath1)

                                    End If

                                    ' A quoted value keeps its own closing quote, which the splice
                                    ' below leaves in place.
                                    If Mid(imgLinkName, 6, 1) = """" Then
                                        imgLinkName = "href=" & """" & "http://" & Host & aPath1 & Mid(imgLinkName, InStr(imgLinkName, "./", CompareMethod.Text) + 1)
                                    Else

                                        imgLinkName = "href=" & """" & "http://" & Host & aPath1 & Mid(imgLinkName, InStr(imgLinkName, "./", CompareMethod.Text) + 1) & """"

                                    End If

                                    imgLinkName = Replace(imgLinkName, "&#None;", "", 1, 1, CompareMethod.Text)

                                    aString = Mid(aString, 1, aStart - 1) & imgLinkName & Mid(aString, aStart + imgLength)

                                Else

                                    ' Values with "#" anywhere, such as "#top" or "page.htm#x",
                                    ' are left alone; the splice below writes back the same text.
                                    If InStr(imgLinkName, "#", CompareMethod.Text) <> Nothing Then

                                    ElseIf InStr(imgLinkName, "href=""", CompareMethod.Text) > 0 And Mid(imgLinkName, Len("href=""") + 1, 1) <> "/" Then

                                        imgLinkName = "href=" & """" & "http://" & Host & "/" & Mid(imgLinkName, InStr(imgLinkName, "href=""", CompareMethod.Text) + Len("href="""))

                                    ElseIf InStr(imgLinkName, "href=""", CompareMethod.Text) = Nothing And Mid(imgLinkName, Len("href=""") + 1, 1) <> "/" Then

                                        imgLinkName = "href=" & """" & "http://" & Host & "/" & Mid(imgLinkName, InStr(imgLinkName, "href=""", CompareMethod.Text) + Len("href=""")) & """"

                                    ElseIf InStr(imgLinkName, "href=""/", CompareMethod.Text) <> Nothing Then

                                        imgLinkName = "href=" & """" & "http://" & Host & Mid(imgLinkName, InStr(imgLinkName, "/", CompareMethod.Text))

                                    ElseIf InStr(imgLinkName, "href=/", CompareMethod.Text) <> Nothing Then

                                        imgLinkName = "href=" & """" & "http://" & Host & Mid(imgLinkName, InStr(imgLinkName, "/", CompareMethod.Text)) & """"

                                    End If

                                    aString = Mid(aString, 1, aStart - 1) & imgLinkName & Mid(aString, aStart + imgLength)

                                End If

                            Catch

                            End Try

                            ' Logs 150 characters from aStart after the change, including tags
                            ' whose value was absolute and left alone.
                            If HtmLinkAddBulmaToolStripMenuItem.Checked = True Then result += vbCrLf & Mid(aString, aStart, 150) & vbCrLf

                        End If
                    End If

                    ' The next search starts after aStart, which is at "href=" or, if the tag had
                    ' none, at the tag start.
                    aStart = InStr(aStart + 1, aString, "<a", CompareMethod.Text)

                Loop While 0 < aStart

            End If

            result += vbCrLf & vbCrLf

            '############## "<javascript ref=\"http://../news/" 
            aPath1 = Nothing


            ' Escaped quotes such as `href=\"...\"` are searched for anywhere in the text,
            ' typically inside script strings that write HTML.
            If InStr(1, aString, "href=\", CompareMethod.Text) > 0 Then

                aStart = InStr(1, aString, "href=\", CompareMethod.Text)


                Do
                    If HtmLinkAddBulmaToolStripMenuItem.Checked = True Then result += vbCrLf & Mid(aString, aStart, 100)

                    ' The snippet runs from aStart through the "<" of the next closing script tag.
                    ' Under CompareMethod.Text the first search already matches any case.
                    If InStr(aStart, aString, "</script", CompareMethod.Text) > 0 Then


                        imgLinkName = Mid(aString, aStart, InStr(aStart, aString, "</script", CompareMethod.Text) - aStart + 1)

                    ElseIf InStr(aStart, aString, "</SCRIPT", CompareMethod.Text) > 0 Then
                        imgLinkName = Mid(aString, aStart, InStr(aStart, aString, "</SCRIPT", CompareMethod.Text) - aStart + 1)
                    End If


                    If InStr(4, imgLinkName, " ", CompareMethod.Text) > 0 Then
                        ' Example: in `href=\"../news/a.htm\" target`, the space is at 23. Mid
                        ' from 2 with 21 characters gives `ref=\"../news/a.htm\"`; the "h" stays
                        ' in aString.
                        imgLinkName = Mid(imgLinkName, 2, InStr(4, imgLinkName, " ", CompareMethod.Text) - 1 - 1)


                    ElseIf InStr(aStart, aString, "</script", CompareMethod.Text) > 0 Then


                        ' Without a space, the value runs from the character after "h" up to just
                        ' before the closing script tag.
                        imgLinkName = Mid(aString, aStart + 1, InStr(aStart, aString, "</script", CompareMethod.Text) - aStart - 1)

                    Else

                        imgLinkName = Mid(aString, aStart + 1, InStr(aStart, aString, "</SCRIPT", CompareMethod.Text) - aStart - 1)
                    End If

                    ' The value starts at aStart + 1, so the splices below resume at aStart +
                    ' imgLength + 1.
                    imgLength = Len(imgLinkName)

                    If InStr(imgLinkName, "://", CompareMethod.Text) = Nothing Then

                        If Host = Nothing Then
                            If TableLayoutPanel1.Visible = True AndAlso WebBrowser1.Url IsNot Nothing AndAlso Not WebBrowser1.Url.Host = Nothing Then
                                Try
                                    Host = WebBrowser1.Url.Host

                                Catch
                                    MsgBox("error at webbrowser's host address!")

                                End Try
                            Else

                                Host = InputBox("Enter the host address of the the document at the textbox" _
                                                    , "Host address of the htm document", "www.samplehost.example", , )
                                Host = Replace(Host, "http://", Nothing, 1, -1, CompareMethod.Binary)

                            End If
                        End If

                        Try


                            If InStr(imgLinkName, "../", CompareMethod.Text) <> Nothing Then

                                If aPath1 = Nothing Then

                                    aPath1 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "webPath1", aPath)

                                    aPath1 = InputBox("Enter the additive link path" _
                                                              , "Additive Link Path", aPath1, , )

                                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "webPath1", aPath1)
                                End If
                                ' The value starts with `\"`, so the closing quote is detected
                                ' from the last character instead of a fixed position.
                                If Mid(imgLinkName, Len(imgLinkName), 1) = """" Then

                                    imgLinkName = "ref=\" & """" & "http://" & Host & aPath1 & Mid(imgLinkName, InStr(imgLinkName, "../", CompareMethod.Text) + 2)
                                Else

                                    imgLinkName = "ref=\" & """" & "http://" & Host & aPath1 & Mid(imgLinkName, InStr(imgLinkName, "../", CompareMethod.Text) + 2) & """"
                                End If

                                imgLinkName = Replace(imgLinkName, "&#None;", "", 1, 1, CompareMethod.Text)
                                aString = Mid(aString, 1, aStart) & imgLinkName & Mid(aString, aStart + imgLength + 1)

                            Else

                                If Mid(imgLinkName, Len(imgLinkName), 1) = """" Then

                                    imgLinkName = "ref=\" & """" & "http://" & Host & Mid(imgLinkName, InStr(imgLinkName, "/", CompareMethod.Text))
                                Else

                                    imgLinkName = "ref=\" & """" & "http://" & Host & Mid(imgLinkName, InStr(imgLinkName, "/", CompareMethod.Text)) & """"

                                End If
                                aString = Mid(aString, 1, aStart) & imgLinkName & Mid(aString, aStart + imgLength + 1)
                            End If

                        Catch

                        End Try

                        If HtmLinkAddBulmaToolStripMenuItem.Checked = True Then result += vbCrLf & Mid(aString, aStart, 150) & vbCrLf

                    End If
                    aStart = InStr(aStart + 1, aString, "href=\", CompareMethod.Text)

                Loop While 0 < aStart

            End If

            result += vbCrLf & vbCrLf

            '*************** <link rel=STYLESHEET type
            aPath1 = Nothing

            ' "<link" is matched in any letter case.
            If InStr(1, aString, "<link", CompareMethod.Text) > 0 Then

                aStart = InStr(1, aString, "<link", CompareMethod.Text)


                Do
                    If HtmLinkAddBulmaToolStripMenuItem.Checked = True Then result += vbCrLf & "LINK= " & Mid(aString, aStart, 100)


                    ' aStart jumps to the next "href=" anywhere after the tag start. If there is
                    ' none, the scan ends.
                    aStart = InStr(aStart + 1, aString, "href=", CompareMethod.Text)
                    If aStart = 0 Then Exit Do
                    If HtmLinkAddBulmaToolStripMenuItem.Checked = True Then result += vbCrLf & Mid(aString, aStart, 100)


                    ' The ">" must lie at least two characters past the "h". Otherwise a message
                    ' shows the rest of the text and the scan stops.
                    If InStr(aStart, aString, ">", CompareMethod.Text) > aStart + 1 Then


                        imgLinkName = Mid(aString, aStart, InStr(aStart, aString, ">", CompareMethod.Text) - aStart + 1)
                    Else
                        MsgBox("Error: > can not be found!" & vbCrLf & vbCrLf & Mid(aString, aStart - 1))
                        Exit Do
                    End If

                    If InStr(4, imgLinkName, " ", CompareMethod.Text) > 0 And InStr(4, imgLinkName, " ", CompareMethod.Text) < InStr(4, imgLinkName, ">", CompareMethod.Text) Then
                        ' Example: from `href="a.css" type="text/css">`, the space is at 13. Mid
                        ' from 2 with 11 characters gives `ref="a.css"`.
                        imgLinkName = Mid(imgLinkName, 2, InStr(4, imgLinkName, " ", CompareMethod.Text) - 1 - 1)

                    Else
                        ' Without a space before ">", `href="a.css">` gives `ref="a.css"`.
                        imgLinkName = Mid(aString, aStart + 1, InStr(aStart, aString, ">", CompareMethod.Text) - aStart - 1)
                    End If


                    imgLength = Len(imgLinkName)


                    If InStr(imgLinkName, "://", CompareMethod.Text) = Nothing Then

                        If Host = Nothing Then
                            If TableLayoutPanel1.Visible = True AndAlso WebBrowser1.Url IsNot Nothing AndAlso Not WebBrowser1.Url.Host = Nothing Then
                                Try
                                    Host = WebBrowser1.Url.Host

                                Catch
                                    MsgBox("error at webbrowser's host address!")

                                End Try
                            Else

                                Host = InputBox("Enter the host address of the the document at the textbox" _
                                                    , "Host address of the htm document", "www.samplehost.example", , )
                                Host = Replace(Host, "http://", Nothing, 1, -1, CompareMethod.Binary)

                            End If
                        End If
                        Try

                            ' ##### IF THE LİNKNAME FOUND
                            If InStr(imgLinkName, "../", CompareMethod.Text) <> Nothing Then
                                If aPath1 = Nothing Then

                                    aPath1 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "webPath1", aPath)

                                    aPath1 = InputBox("Enter the additive link path" _
                                                              , "Additive Link Path", aPath1, , )

                                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "webPath1", aPath1)
                                End If

                                If Mid(imgLinkName, Len(imgLinkName), 1) = """" Then

                                    imgLinkName = "ref=" & """" & "http://" & Host & aPath1 & Mid(imgLinkName, InStr(imgLinkName, "../", CompareMethod.Text) + 2)
                                Else

                                    imgLinkName = "ref=" & """" & "http://" & Host & aPath1 & Mid(imgLinkName, InStr(imgLinkName, "../", CompareMethod.Text) + 2) & """"
                                End If

                                imgLinkName = Replace(imgLinkName, "&#None;", "", 1, 1, CompareMethod.Text)
                                aString = Mid(aString, 1, aStart) & imgLinkName & Mid(aString, aStart + imgLength + 1)
                            Else

                                ' ##### IF THE LİNKNAME CAN NOT FOUND

                                If InStr(imgLinkName, "#", CompareMethod.Text) <> Nothing Then

                                ElseIf InStr(imgLinkName, "ref=""", CompareMethod.Text) > 0 And Mid(imgLinkName, Len("ref=""") + 1, 1) <> "/" Then


                                    imgLinkName = "ref=" & """" & "http://" & Host & "/" & Mid(imgLinkName, InStr(imgLinkName, "ref=""", CompareMethod.Text) + Len("ref="""))


                                ElseIf InStr(imgLinkName, "ref=""", CompareMethod.Text) = Nothing And Mid(imgLinkName, Len("ref=""") + 1, 1) <> "/" Then
                                    imgLinkName = "ref=" & """" & "http://" & Host & "/" & Mid(imgLinkName, InStr(imgLinkName, "ref=""", CompareMethod.Text) + Len("ref=""")) & """"

                                ElseIf InStr(imgLinkName, "ref=""/", CompareMethod.Text) <> Nothing Then
                                    imgLinkName = "ref=" & """" & "http://" & Host & Mid(imgLinkName, InStr(imgLinkName, "/", CompareMethod.Text))

                                ElseIf InStr(imgLinkName, "ref=/", CompareMethod.Text) <> Nothing Then
                                    imgLinkName = "ref=""http://" & Host & Mid(imgLinkName, InStr(imgLinkName, "/", CompareMethod.Text)) & """"

                                End If

                                ' Keeps the "h" at aStart and skips the old imgLength characters
                                ' that followed it.
                                aString = Mid(aString, 1, aStart) & imgLinkName & Mid(aString, aStart + imgLength + 1)

                            End If

                        Catch

                        End Try

                        If HtmLinkAddBulmaToolStripMenuItem.Checked = True Then result += vbCrLf & Mid(aString, aStart, 150) & vbCrLf

                    End If
                    ' The next "<link" is searched for after the href position.
                    aStart = InStr(aStart + 1, aString, "<link", CompareMethod.Text)
                Loop While 0 < aStart

            End If

            result += vbCrLf & vbCrLf

            '############## form tagus
            aPath1 = Nothing

            If InStr(1, aString, "<form", CompareMethod.Text) > 0 Then

                aStart = InStr(1, aString, "<form", CompareMethod.Text)


                Do
                    If HtmLinkAddBulmaToolStripMenuItem.Checked = True Then result += vbCrLf & "FORM= " & Mid(aString, aStart, 100)


                    ' aStart jumps to the next "action=" after the form tag. If there is none, the
                    ' scan ends.
                    aStart = InStr(aStart + 1, aString, "action=", CompareMethod.Text)
                    If aStart = 0 Then Exit Do
                    If HtmLinkAddBulmaToolStripMenuItem.Checked = True Then result += vbCrLf & Mid(aString, aStart, 100)


                    ' Without a following ">", the snippet is empty and the checks below fall
                    ' through to the error message.
                    If InStr(aStart, aString, ">", CompareMethod.Text) > 0 Then imgLinkName = Mid(aString, aStart, InStr(aStart, aString, ">", CompareMethod.Text) - aStart + 1) Else imgLinkName = ""

                    If InStr(4, imgLinkName, " ", CompareMethod.Text) > 0 Then
                        ' Example: from `action="/send" method="post">`, the space is at 15. Mid
                        ' from 2 with 13 characters gives `ction="/send"`, leaving the "a" in
                        ' aString.
                        imgLinkName = Mid(imgLinkName, 2, InStr(4, imgLinkName, " ", CompareMethod.Text) - 1 - 1)


                    ElseIf InStr(aStart, aString, "/>", CompareMethod.Text) + 1 = InStr(aStart, aString, ">", CompareMethod.Text) Then


                        ' For a self-closing tag, the value ends just before its "/>".
                        imgLinkName = Mid(aString, aStart + 1, InStr(aStart, aString, "/>", CompareMethod.Text) - aStart - 1)

                    ElseIf InStr(aStart, aString, ">", CompareMethod.Text) > 0 Then
                        ' Without a space, `action="/send">` gives `ction="/send"`.
                        imgLinkName = Mid(aString, aStart + 1, InStr(aStart, aString, ">", CompareMethod.Text) - aStart - 1)

                    Else
                        MsgBox("Error: > can not be found!" & vbCrLf & vbCrLf & Mid(aString, aStart - 1))
                        Exit Do
                    End If

                    imgLength = Len(imgLinkName)


                    If InStr(imgLinkName, "://", CompareMethod.Text) = Nothing Then

                        If Host = Nothing Then
                            If TableLayoutPanel1.Visible = True AndAlso WebBrowser1.Url IsNot Nothing AndAlso Not WebBrowser1.Url.Host = Nothing Then
                                Try
                                    Host = WebBrowser1.Url.Host

                                Catch
                                    MsgBox("error at webbrowser's host address!")

                                End Try
                            Else

                                Host = InputBox("Enter the host address of the the document at the textbox" _
                                                    , "Host address of the htm document", "www.samplehost.example", , )
                                Host = Replace(Host, "http://", Nothing, 1, -1, CompareMethod.Binary)

                            End If
                        End If
                        Try

                            If InStr(imgLinkName, "../", CompareMethod.Text) <> 0 Then

                                If aPath1 = Nothing Then
                                    aPath1 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "webPath1", aPath)

                                    aPath1 = InputBox("Enter the additive link path" _
                                                              , "Additive Link Path", aPath1, , )
                                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "webPath1", aPath1)

                                End If

                                If Mid(imgLinkName, Len(imgLinkName), 1) = """" Then
                                    imgLinkName = "ction=" & """" & "http://" & Host & aPath1 & Mid(imgLinkName, InStr(imgLinkName, "../", CompareMethod.Text) + 2)
                                Else

                                    imgLinkName = "ction=" & """" & "http://" & Host & aPath1 & Mid(imgLinkName, InStr(imgLinkName, "../", CompareMethod.Text) + 2) & """"
                                End If

                                imgLinkName = Replace(imgLinkName, "&#None;", "", 1, 1, CompareMethod.Text)
                                aString = Mid(aString, 1, aStart) & imgLinkName & Mid(aString, aStart + imgLength + 1)

                            Else

                                If Mid(imgLinkName, Len(imgLinkName), 1) = """" Then
                                    imgLinkName = "ction=" & """" & "http://" & Host & Mid(imgLinkName, InStr(imgLinkName, "/", CompareMethod.Text))
                                Else
                                    imgLinkName = "ction=" & """" & "http://" & Host & Mid(imgLinkName, InStr(imgLinkName, "/", CompareMethod.Text)) & """"
                                End If

                                ' The "a" at aStart is kept, so the text again reads "action=".
                                aString = Mid(aString, 1, aStart) & imgLinkName & Mid(aString, aStart + imgLength + 1)

                            End If

                        Catch

                        End Try

                        If HtmLinkAddBulmaToolStripMenuItem.Checked = True Then result += vbCrLf & Mid(aString, aStart, 150) & vbCrLf & vbCrLf

                    End If
                    aStart = InStr(aStart + 1, aString, "<form", CompareMethod.Text)
                Loop While 0 < aStart

            End If

        End If

        ' Every section that runs adds at least one separator, so the file is written whenever the
        ' report item is checked and either section ran.
        If HtmLinkAddBulmaToolStripMenuItem.Checked = True AndAlso Len(result) > 1 Then

            ' The report goes to a fixed file name in the program's startup folder; append is
            ' False, so each call overwrites the previous report.
            My.Computer.FileSystem.WriteAllText(System.Windows.Forms.Application.StartupPath & "\linkUygunluk.txt", result, False)


        End If

        ' The text is returned with all splices applied; tags whose rewrite threw are left as they
        ' were.
        Return aString
    End Function

End Class
