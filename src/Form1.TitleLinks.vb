' Turns marked headings in an HTML page string into in-page links plus a table of contents.
' başlıkLinkler puts a "&###" contents marker and a "başa" top anchor after the body tag. It then
' tags text after each işaretYerBulucu match with "aaa#" (to link) or "aa#" (skip), asking about
' each heading while TitleDeselectToolStripMenuItem is checked and returning early with the marks
' kept. Otherwise each "aaa#" or "ccc#" heading is replaced by template link code and recorded in
' parallel arrays by index. A second loop turns those records into contents entries and a
' drop-down before "&###". başlıkUzunluğu and işaretYerBulucu are asked for only while unset, then
' kept.
Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' With no As clause the result is an Object. All editing happens on girişdeğişken through Mid
    ''' splices, and bulundu, brc and brk are 1-based InStr positions where 0 means not found. Where
    ''' the work is abandoned, a message is shown and the untouched bString is returned.
    ''' </summary>
    Private Function başlıkLinkler(ByVal bString As String, ByVal adresStr As String)
        Dim girişdeğişken As String, bulundu As Long, başlıklar() As String, kısayolAdet() As Integer
        Dim linkkodu, işaretTürü, yer, başlıkKodu, başlık As String, brc, brk, bulundular, bulundum, konum As Long, sayı As Integer, imleçYeri, y1, y2 As Integer
        Dim yazıBoyu As String, rengi As String, yargıstr As String, koyuTr As String, kısayoluTitlemi() As Integer
        Dim linkIsimleri() As String, yazıboyudizi() As String, renkdizisi() As String, linkindeRNkoduMevcuts As String
        Dim w3 As Integer, bas3 As Long, mevcutBasliksi As String, yenikisaimlecIndexbaslikhepsi As Integer
        ' w3 is set to 1 here and not changed below, so the later Select Case and If blocks that
        ' test it always take their w3 = 1 paths.
        yargıstr = "" : rengi = "" : w3 = 1

        girişdeğişken = bString

        ' A "&###" left by an earlier run is reused as the place where the contents will be
        ' written.
        imleçYeri = InStr(girişdeğişken, "&###")

        If imleçYeri = 0 Then
            imleçYeri = InStr(1, girişdeğişken, "<BODY", CompareMethod.Text)

            If imleçYeri = 0 Then
                MsgBox("<BODY İmleç Bulunamadı")
                Return (bString)
            End If

            ' The search starts one past "<BODY" so that it finds the ">" closing the body tag,
            ' and the marker goes right after that character.
            imleçYeri = InStr(imleçYeri + 1, girişdeğişken, ">")
            If imleçYeri = 0 Then
                MsgBox("BODY'nin bitiş > İmleç Bulunamadı")
                Return (bString)
            End If
            girişdeğişken = Mid(girişdeğişken, 1, imleçYeri) & "&###" & Mid(girişdeğişken, imleçYeri + 1)
        End If

        ' This anchor is the target of the back-to-top half links, whose "bbbb" becomes "başa".
        ' Inserting it after the body ">" puts it ahead of a marker placed there above, so
        ' "<body>&###" becomes "<body><a name="başa"></a>&###".
        If InStr(girişdeğişken, "<a name=""başa""></a>", CompareMethod.Text) = 0 Then

            imleçYeri = InStr(girişdeğişken, "<body", CompareMethod.Text)
            imleçYeri = InStr(imleçYeri + 1, girişdeğişken, ">", CompareMethod.Text)
            girişdeğişken = Mid(girişdeğişken, 1, imleçYeri) & "<a name=""başa""></a>" & Mid(girişdeğişken, imleçYeri + 1)
            If MessagesMenu.Checked Then MsgBox("Top sign placed here! : " & Mid(girişdeğişken, imleçYeri, 50))
        End If

        If başlıkUzunluğu = 0 Then
            ' While başlıkUzunluğu is zero it is asked for, with a default of 3. Heading text
            ' shorter than başlıkUzunluğu only gets the "aa#" mark and never becomes a link.
            başlıkUzunluğu = InputBox("link place sign: Title length?",, 3)
        End If

        ' Asked only while the field is empty. The registry value under HKEY_CURRENT_USER,
        ' defaulting to "bold;", is offered for editing and then saved, so the last answer becomes
        ' the next default.
        If işaretYerBulucu = "" Then
            işaretYerBulucu = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "işaretyerbulucu", "bold;")
            işaretYerBulucu = InputBox("link place sign: Title link place finder?", "SIGN PLACE FINDER", işaretYerBulucu)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "işaretyerbulucu", işaretYerBulucu)
        End If

        If InStr(girişdeğişken, "&Sayfalara_Linkler;", CompareMethod.Text) > 0 Then

            ' When "&Sayfalara_Linkler;" is present, the search for işaretYerBulucu starts there and
            ' text before it is ignored. The marker itself is removed once marking is over.
            bulundu = InStr(InStr(girişdeğişken, "&Sayfalara_Linkler;", CompareMethod.Text), girişdeğişken, işaretYerBulucu, CompareMethod.Text)
        Else
            bulundu = InStr(girişdeğişken, işaretYerBulucu, CompareMethod.Text)
        End If

        If MessagesMenu.Checked Then
            ' The preview needs bulundu > 1 because Mid with a start of 0 throws.
            If bulundu > 1 Then
                MsgBox(Mid(girişdeğişken, bulundu - 1, 100), MsgBoxStyle.OkCancel)
            End If
        End If

        ' koyuTr is the closing tag used below to test whether a position still lies inside the
        ' finder's element.
        If işaretYerBulucu = "<b>" Or işaretYerBulucu = "<i>" Or işaretYerBulucu = "<u>" Then
            If işaretYerBulucu = "<b>" Then
                koyuTr = "</b>"
            ElseIf işaretYerBulucu = "<i>" Then
                koyuTr = "</i>"
            Else
                koyuTr = "</u>"
            End If
        Else
            ' Any other finder, such as the style "bold;", is closed by the end tag of its element.
            koyuTr = "</"
        End If

        ' brc is normally the first ">" after the match, and the heading starts at brc + 1.
        ' Example: for "<b>Title</b>" with finder "<b>", bulundu = 1, brc = 3 and brk = 9, so brk
        ' < brc is false and the heading begins at position 4.
        brc = InStr(bulundu + 1, girişdeğişken, ">", CompareMethod.Text)
        brk = InStr(bulundu + 1, girişdeğişken, "<", CompareMethod.Text)
        ' When "<" comes before ">" and there is text between them, the match sits in plain text.
        ' brc then moves to the last character of işaretYerBulucu, so the heading starts right
        ' after it.
        If brk < brc Then
            If brk - bulundu > 1 Then
                If Not Trim(Mid(girişdeğişken, bulundu + 1, brk - bulundu - 1)) = "" Then brc = bulundu + işaretYerBulucu.Length - 1
            End If
        End If

        If MessagesMenu.Checked Then MsgBox(Mid(girişdeğişken, brc - 1, 100), MsgBoxStyle.OkCancel)

        ' Each pass handles one finder match, then moves on to the next one.
        Do While bulundu > 0 And brc > 0
            ' This cleaned copy is used only for the blank, length and mark tests. The page text
            ' keeps its "&nbsp;" entities and line breaks.
            başlık = Trim(Mid(girişdeğişken, brc + 1, InStr(brc + 1, girişdeğişken, "<", CompareMethod.Text) - brc - 1))
            başlık = Replace(başlık, "&nbsp;", "")
            başlık = Replace(başlık, vbCr, "")
            başlık = Replace(başlık, vbLf, "")

            ' When the first text run is blank, brc steps to each following ">" until real text
            ' follows it. Example: in "<b><span>Title</span></b>" brc moves from 3 to 9, so the
            ' mark lands just before "Title". The walk stops when no "<" remains.
            Do While Trim(başlık) = Nothing And brc > 0
                brc = InStr(brc + 1, girişdeğişken, ">", CompareMethod.Text) 'bir sonra > bulanmalı.
                If InStr(brc + 1, girişdeğişken, "<", CompareMethod.Text) <= 0 Then
                    Exit Do
                End If
                başlık = Mid(girişdeğişken, brc + 1, InStr(brc + 1, girişdeğişken, "<", CompareMethod.Text) - brc - 1)
                başlık = Replace(Trim(Replace(başlık, "&nbsp;", "")), vbCr, "")
                başlık = Replace(başlık, vbLf, "")
            Loop

            If MessagesMenu.Checked Then MsgBox(Trim(Mid(girişdeğişken, brc + 1, InStr(brc + 1, girişdeğişken, "<", CompareMethod.Text) - brc - 1)), MsgBoxStyle.OkCancel)
            ' Headings that are already marked are left alone, so a second run does not mark them
            ' twice. "aa#" is also found inside "aaa#", so a heading refused in review stays refused.
            If InStr(başlık, "aa#", CompareMethod.Text) > 0 Or InStr(başlık, "ccc#", CompareMethod.Text) > 0 Then

            ElseIf başlık.Length >= başlıkUzunluğu Then
                If Mid(başlık, 1, 2) = vbCrLf Then
                    brc = brc + 2
                End If
                ' While review mode is on, each heading long enough to link is shown with up to
                ' 150 characters of context.
                If TitleDeselectToolStripMenuItem.Checked = True Then

                    ' A mark is placed only when the last işaretYerBulucu before brc comes after the
                    ' last closing tag, that is, while brc is still inside the işaretYerBulucu element.
                    If InStrRev(girişdeğişken, koyuTr, brc, CompareMethod.Text) < InStrRev(girişdeğişken, işaretYerBulucu, brc, CompareMethod.Text) Then
                        If brc - 1 + 150 <= girişdeğişken.Length Then
                            yer = MsgBox("Shall the link place sign be inserted to here?" & vbCrLf & vbCrLf & Mid(girişdeğişken, brc - 1, 150), MsgBoxStyle.YesNoCancel, "Link Place")
                        Else
                            yer = MsgBox("Shall the link place sign be inserted to here?" & vbCrLf & vbCrLf & Mid(girişdeğişken, brc - 1), MsgBoxStyle.YesNoCancel, "Link Place")
                        End If
                        ' Yes inserts "aaa#" and No inserts "aa#", in both cases right before the
                        ' heading's first character. Cancel turns review mode off, so later
                        ' headings in this loop are marked "aaa#" without asking and the function
                        ' goes on to build links.
                        If yer = vbYes Then
                            girişdeğişken = Mid(girişdeğişken, 1, brc) & "aaa#" & Mid(girişdeğişken, brc + 1)
                        ElseIf yer = vbNo Then
                            girişdeğişken = Mid(girişdeğişken, 1, brc) & "aa#" & Mid(girişdeğişken, brc + 1)
                        Else

                            TitleDeselectToolStripMenuItem.Checked = False
                            MsgBox("Title Deselect aborted!")
                        End If

                    End If
                Else
                    If InStrRev(girişdeğişken, koyuTr, brc, CompareMethod.Text) < InStrRev(girişdeğişken, işaretYerBulucu, brc, CompareMethod.Text) Then
                        girişdeğişken = Mid(girişdeğişken, 1, brc) & "aaa#" & Mid(girişdeğişken, brc + 1)

                    End If
                End If

            Else
                ' A non-blank heading shorter than başlıkUzunluğu, such as "Hi" with a length of
                ' 3, gets "aa#" so that later runs pass over it.
                If başlık.Length > 0 Then
                    If InStrRev(girişdeğişken, koyuTr, brc, CompareMethod.Text) < InStrRev(girişdeğişken, işaretYerBulucu, brc, CompareMethod.Text) Then

                        girişdeğişken = Mid(girişdeğişken, 1, brc) & "aa#" & Mid(girişdeğişken, brc + 1)
                    End If
                End If

            End If

            ' Marks are inserted at brc, which lies past bulundu, so the next search from bulundu
            ' + 1 is not thrown off by the insertion.
            bulundu = InStr(bulundu + 1, girişdeğişken, işaretYerBulucu, CompareMethod.Text)

            brc = InStr(bulundu + 1, girişdeğişken, ">", CompareMethod.Text)

            brk = InStr(bulundu + 1, girişdeğişken, "<", CompareMethod.Text)
            If brk < brc Then
                If brk - bulundu > 1 Then
                    If Not Trim(Mid(girişdeğişken, bulundu + 1, brk - bulundu - 1)) = "" Then brc = bulundu + işaretYerBulucu.Length - 1
                End If
            End If
        Loop

        ' The second pass is only for the "<b>", "<i>" and "<u>" finders, where one marked element
        ' can hold several lines split by "<br>". The "aa#" search also hits inside "aaa#", so
        ' headings of both kinds are revisited.
        If (işaretYerBulucu = "<b>" Or işaretYerBulucu = "<i>" Or işaretYerBulucu = "<u>") AndAlso InStr(girişdeğişken, "aa#", CompareMethod.Text) > 0 Then
            bulundu = InStr(girişdeğişken, "aa#", CompareMethod.Text)
            Do While bulundu > 0
                ' Adding 3 lands right after the mark for both kinds. Example: in "aaa#" InStr
                ' finds "aa#" at the second "a", and 2 + 3 = 5 is the character after "#".
                bulundu = bulundu + 3
                brc = InStr(bulundu, girişdeğişken, koyuTr, CompareMethod.Text)
                If brc = 0 Then Exit Do

                ' The element must hold at least başlıkUzunluğu characters between the mark and
                ' its closing tag before its lines are checked.
                If brc - bulundu >= başlıkUzunluğu Then

                    brk = InStr(bulundu, girişdeğişken, "<br>", CompareMethod.Text)
                    If brk > 0 Then başlık = Mid(girişdeğişken, brk, 30)

                    Do While brk > 0 And brk < brc

                        ' Skips the "<br>" and also a CRLF that directly follows it, so the next
                        ' line starts on its first real character.
                        If Mid(girişdeğişken, brk + 4, 2) = vbCrLf Then
                            brk = brk + 4 + 2
                        Else
                            yazıBoyu = Mid(girişdeğişken, brk, 30)
                            brk = brk + 4
                        End If

                        If brk >= brc Then Exit Do


                        ' When no further "<br>" lies inside the element, this is its last line
                        ' and the segment runs up to the closing tag. The ElseIf below handles
                        ' lines that end at another "<br>".
                        If InStr(brk, girişdeğişken, "<br>", CompareMethod.Text) > brc Then

                            yazıBoyu = Mid(girişdeğişken, brk, brc - brk)
                            y1 = InStr(yazıBoyu, "<", CompareMethod.Text)
                            y2 = 0
                            ' Finds the ">" of the last tag in the segment so that brk moves past
                            ' leading inline markup. Example: for "<span>Title", y2 = 6 and brk +
                            ' 6 is the "T". If a "<" has no ">" after it, y2 ends at 0 and brk
                            ' stays.
                            Do While y1 > 0
                                y2 = InStr(y1, yazıBoyu, ">", CompareMethod.Text)
                                If y2 > 0 Then
                                    y1 = InStr(y2, yazıBoyu, "<", CompareMethod.Text)
                                Else
                                    y1 = 0
                                End If
                            Loop
                            If y2 > 0 Then
                                brk = brk + y2

                            End If
                            yazıBoyu = Mid(girişdeğişken, brk, brc - brk)
                            yazıBoyu = Replace(yazıBoyu, vbCr, "", 1, -1, CompareMethod.Text)
                            yazıBoyu = Replace(yazıBoyu, vbLf, "", 1, -1, CompareMethod.Text)

                            ' The line length is measured after CR and LF are removed and the
                            ' result is trimmed.
                            If Trim(yazıBoyu).Length >= başlıkUzunluğu Then

                                If InStr(yazıBoyu, "aa#", CompareMethod.Text) > 0 Or InStr(yazıBoyu, "ccc#", CompareMethod.Text) > 0 Then

                                ElseIf TitleDeselectToolStripMenuItem.Checked = True Then

                                    If (brk - 1 + 150) <= girişdeğişken.Length Then
                                        yazıBoyu = MsgBox("Shall the link place sign be inserted to here?" & vbCrLf & vbCrLf & Mid(girişdeğişken, brk - 1, 150), MsgBoxStyle.YesNoCancel, "Link Place second")
                                    Else
                                        yazıBoyu = MsgBox("Shall the link place sign be inserted to here?" & vbCrLf & vbCrLf & Mid(girişdeğişken, brk - 1), MsgBoxStyle.YesNoCancel, "Link Place second")
                                    End If

                                    ' Yes inserts "aaa#" before brk and adds 4 to brc so that it
                                    ' still points at the closing tag. No leaves the line
                                    ' unmarked, and here no "aa#" is written.
                                    If yazıBoyu = vbYes Then
                                        girişdeğişken = Mid(girişdeğişken, 1, brk - 1) & "aaa#" & Mid(girişdeğişken, brk)
                                        brc = brc + 4
                                    ElseIf yazıBoyu = vbNo Then

                                    Else

                                        TitleDeselectToolStripMenuItem.Checked = False
                                        MsgBox("Title Deselect aborted!")

                                    End If
                                Else


                                    ' Outside review mode, every long enough unmarked line is
                                    ' marked without asking, again shifting brc by the 4 inserted
                                    ' characters.
                                    girişdeğişken = Mid(girişdeğişken, 1, brk - 1) & "aaa#" & Mid(girişdeğişken, brk)
                                    brc = brc + 4

                                End If
                            End If
                        ElseIf (InStr(brk, girişdeğişken, "<br>", CompareMethod.Text) - brk) >= başlıkUzunluğu Then

                            yazıBoyu = Mid(girişdeğişken, brk, InStr(brk, girişdeğişken, "<br>", CompareMethod.Text) - brk)
                            y1 = InStr(yazıBoyu, "<", CompareMethod.Text)
                            y2 = 0
                            Do While y1 > 0
                                y2 = InStr(y1, yazıBoyu, ">", CompareMethod.Text)
                                If y2 > 0 Then
                                    y1 = InStr(y2, yazıBoyu, "<", CompareMethod.Text)
                                Else
                                    y1 = 0
                                End If
                            Loop
                            If y2 > 0 Then
                                brk = brk + y2

                            End If

                            yazıBoyu = Mid(girişdeğişken, brk, InStr(brk, girişdeğişken, "<br>", CompareMethod.Text) - brk)
                            yazıBoyu = Replace(yazıBoyu, vbCr, "", 1, -1, CompareMethod.Text)
                            yazıBoyu = Replace(yazıBoyu, vbLf, "", 1, -1, CompareMethod.Text)

                            If Trim(yazıBoyu).Length >= başlıkUzunluğu Then
                                If InStr(yazıBoyu, "aa#", CompareMethod.Text) > 0 Or InStr(yazıBoyu, "ccc#", CompareMethod.Text) > 0 Then

                                ElseIf TitleDeselectToolStripMenuItem.Checked = True Then

                                    If (brk - 1 + 150) <= girişdeğişken.Length Then
                                        yazıBoyu = MsgBox("Shall the link place sign be inserted to here?" & vbCrLf & vbCrLf & Mid(girişdeğişken, brk - 1, 150), MsgBoxStyle.YesNoCancel, "Link Place second")
                                    Else
                                        yazıBoyu = MsgBox("Shall the link place sign be inserted to here?" & vbCrLf & vbCrLf & Mid(girişdeğişken, brk - 1), MsgBoxStyle.YesNoCancel, "Link Place second")
                                    End If
                                    If yazıBoyu = vbYes Then
                                        girişdeğişken = Mid(girişdeğişken, 1, brk - 1) & "aaa#" & Mid(girişdeğişken, brk)
                                        brc = brc + 4
                                    ElseIf yazıBoyu = vbNo Then

                                    Else

                                        TitleDeselectToolStripMenuItem.Checked = False
                                        MsgBox("Title Deselect aborted!")
                                    End If
                                Else

                                    girişdeğişken = Mid(girişdeğişken, 1, brk - 1) & "aaa#" & Mid(girişdeğişken, brk)
                                    brc = brc + 4

                                End If
                            End If

                        End If
                        ' After an insertion, brk points at the new "aaa#", so this finds the
                        ' "<br>" that ends the current line.
                        brk = InStr(brk, girişdeğişken, "<br>", CompareMethod.Text)
                    Loop
                End If
                ' The next mark is looked for after the closing tag, so marks inside the element
                ' just handled are not visited again.
                bulundu = InStr(brc + koyuTr.Length, girişdeğişken, "aa#", CompareMethod.Text)

            Loop

        End If

        ' In review mode the text comes back with the marks, "&###" and "&Sayfalara_Linkler;"
        ' still in place, ready for a run with the item unchecked.
        If TitleDeselectToolStripMenuItem.Checked = True Then

            Return (girişdeğişken)

        End If

        ' Only the first "&Sayfalara_Linkler;" is removed.
        girişdeğişken = Replace(girişdeğişken, "&Sayfalara_Linkler;", "", 1, 1, CompareMethod.Text)


        ' Both mark kinds are walked in page order: bulundu holds the next "aaa#", brc the next
        ' "ccc#", and the earlier one is taken each time. sayı 0 stands for "aaa#" and 1 for
        ' "ccc#". y1 counts the recorded headings and indexes the arrays.
        bulundu = InStr(1, girişdeğişken, "aaa#")
        brc = InStr(1, girişdeğişken, "ccc#")

        y1 = 0

        Do
            If bulundu = 0 And brc = 0 Then
                If MessagesMenu.Checked = True Then MsgBox("kısa yol oluşturulacak başlık kalmadı!")
                Exit Do

            End If

            If bulundu > 0 And brc > 0 Then
                If bulundu < brc Then
                    işaretTürü = "aaa#"
                    sayı = 0
                Else
                    işaretTürü = "ccc#"
                    sayı = 1
                End If

            End If

            If bulundu > 0 And brc = 0 Then
                işaretTürü = "aaa#"
                sayı = 0

            End If

            If bulundu = 0 And brc > 0 Then
                işaretTürü = "ccc#"
                sayı = 1
            End If

            If bulundu = 0 And brc = 0 Then
                MsgBox("Başlık işareti konulmamış!")
                Return (bString)
            End If

            ' After this line brc holds the position of the chosen mark whichever kind it is.
            If işaretTürü = "aaa#" Then brc = bulundu

            If MessagesMenu.Checked = True Then
                MsgBox(Mid(girişdeğişken, bulundu, 30), MsgBoxStyle.OkCancel)
            End If

            ' Cuts the four mark characters out, so "xaaa#Title" with brc = 2 becomes "xTitle".
            ' Mid simply returns the rest of the string when the length runs past the end.
            girişdeğişken = Mid(girişdeğişken, 1, brc - 1) & Mid(girişdeğişken, brc + 4, Len(girişdeğişken) - brc - 2)

            If MessagesMenu.Checked = True Then
                MsgBox("After title sign erased! : " & Mid(girişdeğişken, bulundu, 30), MsgBoxStyle.OkCancel)
            End If

            ' The same mark directly after the removed one, as in "aaa#aaa#", stops all link
            ' building.
            If Mid(girişdeğişken, brc, 4) = işaretTürü Then
                MsgBox("hatalı başlık seçildi!, başlıklar çıkarılmıyor..")
                Return (bString)
            End If


            bulundular = InStr(brc, girişdeğişken, "<", CompareMethod.Text)

            If bulundular = 0 Then
                MsgBox("başlık bulunamadı, kendiniz bulun ve devam edin!")

                Return (bString)
            End If

            If bulundular > 0 Then
                bulundum = bulundular - brc
            Else

                MsgBox("Başlık bulunamadı!" & vbCrLf & "Vazgeçiliyor")

                Return (bString)

            End If

            ' When text follows the mark at once, the heading runs up to the next "<". When the
            ' mark sits right before a tag, ">" ... "<" pairs are scanned until their text is not
            ' blank. Example: "<span>Title</span>" yields "Title", and bulundum ends on its first
            ' character.
            If bulundum > 0 Then
                başlık = Mid(girişdeğişken, brc, bulundum)
                bulundum = brc
            Else
                Do
                    bulundum = InStr(bulundular + 1, girişdeğişken, ">", CompareMethod.Text)
                    bulundular = InStr(bulundular + 1, girişdeğişken, "<", CompareMethod.Text)
                    başlık = Mid(girişdeğişken, bulundum + 1, bulundular - bulundum - 1)
                Loop While Trim(başlık) = ""

                bulundum = bulundum + 1
            End If
            ' mevcutBasliksi keeps the plain heading text, which is later used to split the label
            ' and to delete the original. başlık may be replaced below by span markup.
            mevcutBasliksi = başlık

            ' With Ptitle checked, the label becomes the whole span, from the last "<span" before
            ' the mark through the ">" of "</span>". This happens only when the next "</span"
            ' comes before the next "<span"; otherwise the plain text is kept.
            If PtitleToolStripMenuItem.Checked = True Then
                bulundular = InStr(bulundum, girişdeğişken, "</span", CompareMethod.Text)
                If bulundular >= InStr(bulundum, girişdeğişken, "<span", CompareMethod.Text) Then
                    GoTo Ptitlekaldimi
                End If
                bas3 = InStrRev(girişdeğişken, "<span", brc)
                bulundular = InStr(bulundular, girişdeğişken, ">", CompareMethod.Text)
                başlık = Mid(girişdeğişken, bas3, bulundular - bas3 + 1)

            End If
Ptitlekaldimi:

            If MessagesMenu.Checked = True Then
                yer = MsgBox("İşlenecek Başlık: " & vbCrLf & Mid(girişdeğişken, brc - 1, bulundular - brc + 4) & vbCrLf & vbCrLf & başlık, MsgBoxStyle.YesNoCancel)
                ' No: the remaining headings are dropped, and those already done still get
                ' contents entries. Cancel: only the messages are switched off.
                If yer = vbNo Then
                    MsgBox("'" & TextBox2.SelectedText & "' başlığın işleme konarak kısa yol " & vbCrLf & "oluşturulmasından vazgeçildi!")
                    brc = bulundum + 4
                    Exit Do

                ElseIf yer = vbCancel Then
                    MessagesMenu.Checked = False
                    MsgBox("Messages aborted!")
                End If
            End If

            ' anaBaşlıkİşareti is moved off 0 so that the sign change in Case 0 swaps it between 1
            ' and -1 on each "aaa#" heading.
            If anaBaşlıkİşareti = 0 Then anaBaşlıkİşareti = 1

            ' ReDim Preserve grows all six parallel arrays to index y1 and keeps the entries of
            ' earlier headings.
            ReDim Preserve linkIsimleri(y1), başlıklar(y1), kısayolAdet(y1), yazıboyudizi(y1), renkdizisi(y1), kısayoluTitlemi(y1)
            Dim kısayoluImleciVarmi As Long, kısayoluMevcuttitlemi As Long

            kısayoluImleciVarmi = InStr(bulundum, girişdeğişken, "<!--/ru-->", CompareMethod.Text)
            kısayoluMevcuttitlemi = InStr(bulundum, girişdeğişken, "<!--ru-->", CompareMethod.Text)

            ' The flag is 1 when a "<!--/ru-->" follows the heading with no "<!--ru-->" before it,
            ' which means the heading lies inside an ru pair. It is 0 when neither marker follows
            ' or an opening marker comes first.
            If kısayoluMevcuttitlemi > 0 And kısayoluImleciVarmi > 0 Then

                If kısayoluMevcuttitlemi > kısayoluImleciVarmi Then
                    kısayoluTitlemi(y1) = 1
                Else
                    kısayoluTitlemi(y1) = 0

                End If

            ElseIf kısayoluMevcuttitlemi = 0 And kısayoluImleciVarmi = 0 Then
                kısayoluTitlemi(y1) = 0
            ElseIf kısayoluMevcuttitlemi > kısayoluImleciVarmi Then
                kısayoluTitlemi(y1) = 0

            Else
                kısayoluTitlemi(y1) = 1
            End If


            kısayolAdet(y1) = sayı

            linkIsimleri(y1) = başlık

            ' Anchor names are numbered by record index, such as "yerimleci0", so each is unique
            ' within one run.
            başlıkKodu = "yerimleci" & y1
            başlıklar(y1) = başlıkKodu
            ' A missing template is first made by LinklersUAT("3"). An empty one is deleted, so
            ' the next run goes through LinklersUAT again.
            If Dir(Application.StartupPath & "\webBaşaLinkKod.txt") = "" Then

                LinklersUAT("3")
            End If

            linkkodu = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\webBaşaLinkKod.txt", System.Text.Encoding.UTF8)


            If Len(linkkodu) = 0 Then
                Kill(Application.StartupPath & "\webBaşaLinkKod.txt")
                MsgBox("Baştan tekrar deneyin!")
                Return (bString)
            End If

            rengi = ""

            yargıstr = Mid(girişdeğişken, bulundum - 1, 150)


            ' Only a "color" preceded by ";" or a space counts, which skips "background-color".
            ' The six characters after the next "#" are taken, so "; color: #1A2B3C" gives
            ' "1A2B3C".
            konum = InStrRev(girişdeğişken, "color", bulundum, CompareMethod.Text)
            Do While konum > 0

                If Mid(girişdeğişken, konum - 1, 1) = ";" Or Mid(girişdeğişken, konum - 1, 1) = " " Then

                    rengi = Mid(girişdeğişken, InStr(konum, girişdeğişken, "#", CompareMethod.Text) + 1, 6)

                    konum = 0
                Else
                    konum = InStrRev(girişdeğişken, "color", konum, CompareMethod.Text)

                End If


            Loop
            ' "B44015" is the color the back-to-top half receives below, so a heading already in
            ' that color is treated as black.
            If rengi = "B44015" Then rengi = "000000"

            Select Case sayı
                Case 0
                    If w3 = 0 Then
                        yargıstr = "8pt"
                    Else
                        ' The size is taken from the last "font-size:" before the heading.
                        ' Example: "font-size:14pt;" has 15 characters, and Mid(…, 11, 4) gives
                        ' "14pt". Without one the size is "10pt".
                        konum = InStrRev(girişdeğişken, "font-size:", brc, CompareMethod.Text)
                        If konum > 0 Then
                            yargıstr = Mid(girişdeğişken, konum, InStr(konum, girişdeğişken, ";", CompareMethod.Text) - konum + 1)
                            yargıstr = Mid(yargıstr, 11, Len(yargıstr) - 11)
                        Else
                            yargıstr = "10pt"
                        End If

                    End If

                    anaBaşlıkİşareti = -1 * anaBaşlıkİşareti
                ' "ccc#" headings get "8pt", and the template's <b>, </b> and <br> are removed.
                Case 1
                    If w3 = 0 Then
                        yargıstr = "6pt"
                    Else
                        yargıstr = "8pt"
                    End If

                    linkkodu = Replace(linkkodu, "<b>", "")
                    linkkodu = Replace(linkkodu, "</b>", "")
                    linkkodu = Replace(linkkodu, "<br>", "")
            End Select
            If rengi = "" Then
                rengi = "000000"
            End If
            yazıboyudizi(y1) = yargıstr
            renkdizisi(y1) = rengi
            ' Template placeholders: xxyyzz takes the color, xxpt the size and aaaa the anchor
            ' name. The label is placed before each "</a>".
            linkkodu = Replace(linkkodu, "xxyyzz", rengi)
            linkkodu = Replace(linkkodu, "xxpt", yargıstr)
            linkkodu = Replace(linkkodu, "aaaa", başlıkKodu)
            linkkodu = Replace(linkkodu, "</a>", başlık & "</a>")

            If Not TotopToolStripMenuItem.Checked = True Then
                ' The label is split in two at the "&nbsp;" that covers its midpoint. Example:
                ' "Ab&nbsp;Cdef" has 12 characters, so the midpoint is 6; the entity at 3 covers
                ' it, and the split point becomes 8, its last character.
                bulundum = InStr(mevcutBasliksi, "&nbsp;", CompareMethod.Text)
                If bulundum > 0 Then
                    Do
                        ' The heading splits at the "&nbsp;" that covers its midpoint. The split
                        ' falls after the entity, never inside it.
                        If mevcutBasliksi.Length / 2 >= bulundum And (mevcutBasliksi.Length / 2) < (bulundum + Len("&nbsp;") - 1) Then
                            bulundum = bulundum + Len("&nbsp;") - 1
                            If MessagesMenu.Checked = True Then MsgBox(Mid(mevcutBasliksi, 1, bulundum))
                            Exit Do
                        Else
                            bulundum = InStr(bulundum + 1, mevcutBasliksi, "&nbsp;", CompareMethod.Text)
                        End If
                    Loop While bulundum > 0

                Else
                    ' With no "&nbsp;" the split is at half the length, so 10 characters give 5.
                    ' The same applies when no entity covers the midpoint and bulundum ends at 0.
                    bulundum = mevcutBasliksi.Length / 2
                End If
                If bulundum = 0 Then bulundum = mevcutBasliksi.Length / 2
                Dim bulundularYukarda As String
                ' Two copies of the template are made. The first keeps the label up to the split
                ' point and the second keeps the rest, so "Ab&nbsp;Cdef" becomes "Ab&nbsp;" and
                ' "Cdef".
                bulundularYukarda = Mid(linkkodu, 1, InStr(linkkodu, mevcutBasliksi, CompareMethod.Text) + bulundum - 1) & Mid(linkkodu, InStr(linkkodu, mevcutBasliksi, CompareMethod.Text) + mevcutBasliksi.Length)

                Dim yoldageri As String
                yoldageri = Mid(linkkodu, 1, InStr(linkkodu, mevcutBasliksi, CompareMethod.Text) - 1) & Mid(linkkodu, InStr(linkkodu, mevcutBasliksi, CompareMethod.Text) + bulundum)

                If Len(başlıkKodu) > 2 Then
                    ' The first half's "bbbb" becomes the anchor name without its first letter,
                    ' such as "erimleci0". The second half points to "başa", and every occurrence
                    ' of the heading color in it becomes "B44015".
                    bulundularYukarda = Replace(bulundularYukarda, "bbbb", Mid(başlıkKodu, 2))
                End If
                yoldageri = Replace(yoldageri, "bbbb", "başa")
                yoldageri = Replace(yoldageri, rengi, "B44015", 1, -1, CompareMethod.Text)

                linkkodu = bulundularYukarda & yoldageri

            Else
                ' With Totop checked there is a single link, and it points to the top anchor.
                linkkodu = Replace(linkkodu, "bbbb", "başa")
            End If
            ' The link code goes in where the mark was. The first copy of mevcutBasliksi after it
            ' is then cut out, which removes the original heading text.
            girişdeğişken = Mid(girişdeğişken, 1, brc - 1) & linkkodu & Mid(girişdeğişken, brc)

            If InStr(başlık, "</span>", CompareMethod.Text) > 0 Then

                bulundum = InStr(brc + Len(linkkodu), girişdeğişken, mevcutBasliksi, CompareMethod.Text)
                If bulundum > 0 Then girişdeğişken = Mid(girişdeğişken, 1, bulundum - 1) & Mid(girişdeğişken, bulundum + Len(mevcutBasliksi))
            Else
                bulundum = InStr(brc + Len(linkkodu), girişdeğişken, mevcutBasliksi, CompareMethod.Text)
                If bulundum > 0 Then girişdeğişken = Mid(girişdeğişken, 1, bulundum - 1) & Mid(girişdeğişken, bulundum + Len(mevcutBasliksi))
            End If

            If MessagesMenu.Checked = True Then
                MsgBox("İşlenen başlık: " & vbCrLf & Mid(girişdeğişken, brc - 1, Len(linkkodu) + 50))
            End If

            y1 = y1 + 1

            ' Both searches restart after brc, so each mark is processed once and in page order.
            bulundu = InStr(brc + 1, girişdeğişken, "aaa#", CompareMethod.Text)
            brc = InStr(brc + 1, girişdeğişken, "ccc#", CompareMethod.Text)
        Loop

        If MessagesMenu.Checked = True Then
            MsgBox("Başlıklar tespit edildi, başa linkler oluşturuldu!" & vbCrLf & vbCrLf & "Şimdi Başlıklar yukarıda toplanacak ve ilgili haber kısımlarına linkler oluşturulacak!")
        End If
        y1 = 0

        ' The first record is fetched. When no heading was recorded the arrays are Nothing and
        ' indexing throws; başlıkKodu then stays unset, so the loop below does not run.
        Try
            başlık = linkIsimleri(y1)
            başlıkKodu = başlıklar(y1)
            sayı = kısayolAdet(y1)
            yazıBoyu = yazıboyudizi(y1)
            mevcutBasliksi = renkdizisi(y1)
            yenikisaimlecIndexbaslikhepsi = kısayoluTitlemi(y1)
        Catch
            If MessagesMenu.Checked = True Then MsgBox("No any title found with title find sign for title link, Title error!")

        End Try
        y1 = 0

        ' The drop-down's script sets the page location to the value of the chosen option. It
        ' opens with a placeholder option, and each heading adds one option below.
        linkindeRNkoduMevcuts = "<select id=""mySelect"" onchange=""location = this.options[this.selectedIndex].value;"" style=""width: 100%; background-color: #F4F7EC; color: red; font-style: italic; font-weight: bold;"">" & vbCrLf &
            "<option value='' selected>BAŞLIKLA...</option>"

        ' One contents entry is written per record, in index order.
        Do While Not başlıkKodu = "" And Not başlık = ""

            If InStr(girişdeğişken, "&###") = 0 Then
                MsgBox("metnin başındaki imleci belirlememişsiniz, önce imlecin yerini belirleyip,tekrar deneyin!")
                Return (bString)
            End If

            ' The contents template is made by LinklersUAT("2") when missing, and an empty one is
            ' deleted the same way as above.
            If Not My.Computer.FileSystem.FileExists(Application.StartupPath & "\webBaşlıkLinkKod.txt") Then
                LinklersUAT("2")
            End If

            linkkodu = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\webBaşlıkLinkKod.txt", System.Text.Encoding.UTF8)


            If Len(linkkodu) = 0 Then
                Kill(Application.StartupPath & "\webBaşlıkLinkKod.txt")

                MsgBox("Baştan bir kez daha tekrar deneyin!")
                Return (bString)
            End If

            ' "aaa#" entries get "-" after each `">`, while "ccc#" entries get two non-breaking
            ' spaces and "~", which sets them off as sub-items.
            Select Case sayı

                Case 0

                    linkkodu = Replace(linkkodu, """>", """>-")
                Case 1

                    linkkodu = Replace(linkkodu, """>", """>&nbsp;&nbsp;~")
            End Select

            ' xxyyzz and xxpt take mevcutBasliksi and yazıBoyu, which were read from index 0
            ' before the loop.
            linkkodu = Replace(linkkodu, "xxyyzz", mevcutBasliksi)
            linkkodu = Replace(linkkodu, "xxpt", yazıBoyu)


            ' With w3 at 1, <i> is turned into <b> first, so both italic and bold tags are
            ' stripped.
            If w3 = 1 Then
                linkkodu = Replace(linkkodu, "<i>", "<b>")
                linkkodu = Replace(linkkodu, "</i>", "</b>")
                linkkodu = Replace(linkkodu, "<b>", "")
                linkkodu = Replace(linkkodu, "</b>", "")
            End If
            linkkodu = Replace(linkkodu, "aaaa", başlıkKodu)

            ' Without Totop, the entry is preceded by an anchor such as "erimleci0". That is the
            ' name the first half link in the body points to, so that half jumps back to this
            ' entry.
            If Not TotopToolStripMenuItem.Checked = True Then
                If Len(başlıkKodu) > 2 Then
                    linkkodu = "<a name=bbbb>" & linkkodu
                    linkkodu = Replace(linkkodu, "bbbb", Mid(başlıkKodu, 2))
                End If
            End If

            ' Each entry is inserted just before "&###", so entries pile up in heading order.
            bulundum = InStr(girişdeğişken, "&###")
            linkkodu = vbCrLf & linkkodu

            ' A heading inside an ru pair gets its label wrapped in the same comments, in both the
            ' entry and its drop-down option.
            If Not yenikisaimlecIndexbaslikhepsi = 0 Then

                başlık = "<!--ru-->" & başlık & "<!--/ru-->"
            End If

            linkindeRNkoduMevcuts = linkindeRNkoduMevcuts & vbCrLf & "<option value=""#" & başlıkKodu & """>" & başlık & "</option>"

            girişdeğişken = Mid(girişdeğişken, 1, bulundum - 1) & linkkodu & Mid(girişdeğişken, bulundum)

            ' The label goes before the first "</a" after the entry's start.
            bulundular = InStr(bulundum, girişdeğişken, "</a", CompareMethod.Text)
            girişdeğişken = Mid(girişdeğişken, 1, bulundular - 1) & başlık & Mid(girişdeğişken, bulundular)
            y1 = y1 + 1

            başlık = ""
            başlıkKodu = ""
            ' Reading past the last index throws, which ends the loop.
            Try
                başlık = linkIsimleri(y1)
                başlıkKodu = başlıklar(y1)
                sayı = kısayolAdet(y1)
                yenikisaimlecIndexbaslikhepsi = kısayoluTitlemi(y1)
            Catch
                Exit Do
            End Try

        Loop

        linkindeRNkoduMevcuts = vbCrLf & linkindeRNkoduMevcuts & "</select></br>"

        bulundum = InStr(girişdeğişken, "&###", CompareMethod.Text)

        ' The drop-down is placed after "&###" (bulundum + 3 is its last character), then the
        ' marker itself becomes "<br><br>". The result reads: entries, "<br><br>", drop-down.
        girişdeğişken = Mid(girişdeğişken, 1, bulundum + 3) & linkindeRNkoduMevcuts & Mid(girişdeğişken, bulundum + 4)
        girişdeğişken = Mid(girişdeğişken, 1, bulundum - 1) & "<br><br>" & Mid(girişdeğişken, bulundum + 4)

        ' Any other "&###" still left in the text is removed.
        girişdeğişken = Replace(girişdeğişken, "&###", "", 1, -1, CompareMethod.Text)

        ' "aaa#" must go before "aa#"; in the other order each "aaa#" would leave a stray "a".
        girişdeğişken = Replace(girişdeğişken, "aaa#", "")
        girişdeğişken = Replace(girişdeğişken, "ccc#", "")
        girişdeğişken = Replace(girişdeğişken, "aa#", "", 1, -1, CompareMethod.Text)

        Return (girişdeğişken)
    End Function
End Class
