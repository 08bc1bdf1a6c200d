' Generates HTML template files next to the executable and uses them to wrap a page's HTML in a
' navigation table. The table has previous, current and next links, worked out from the
' three-digit number in the page's file name and from the count of files with the same extension
' in its folder. Several menu toggles flip their check marks and save their state in the registry.
' Button6 either runs a search-based link fix or steps through numbered search/result pairs kept
' in the registry, using Label2's text as the record of which step it is on.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one of several fixed HTML fragments to a text file beside the executable, overwriting
    ''' any existing file; the key picks both the text and the file name, and an unknown key writes
    ''' nothing. TablePageLinks calls this to recreate a missing Table1 or Table3 file and replaces
    ''' their placeholders by exact text, so those markers must stay as written.
    ''' </summary>
    Public Sub LinklersUAT(ByVal link As String) 'Kodları tetikler
        Dim writeLink As String
        Select Case link
            Case "2" 'link için
                ' Chr(34) inserts the double quotes around each attribute value, since the VB
                ' string literal itself is delimited by quotes.
                writeLink = "<i><a href=" & Chr(34) & "#aaaa" & Chr(34) & " style=" & Chr(34) & "color:#xxyyzz;text-decoration:none;font-size:xxpt;margin-left:10pt;font-face:Arial, Verdana,Sans-serif" & Chr(34) & "></a></i><br>" 'Web body link
                My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\webBaşlıkLinkKod.txt", writeLink, False)
            Case "3" 'link için
                writeLink = "<a name=aaaa><a href=" & Chr(34) & "#bbbb" & Chr(34) & " style=" & Chr(34) & "color:#xxyyzz;text-decoration:none;" & Chr(34) & "></a>" 'Web body link
                My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\webBaşaLinkKod.txt", writeLink, False)
            ' The middle row has a title cell and a body cell. &gövde1; is the split point:
            ' TablePageLinks puts everything before it just after the page's <body> tag and
            ' everything after it just before </body>, so the page's own content ends up inside
            ' that cell.
            Case "Table1"
                writeLink = "
<TABLE BORDER = 1 WIDTH = 100% cellpadding = 2 cellspacing = 0  bgcolor=#b8f8c4>     <TR>
<TH  WIDTH = 30% ALIGN = CENTER>&nbsp;HOME PAGE&nbsp;</TH>
<TH  WIDTH = 25% ALIGN = CENTER>&ÖncekiSayfa;</TH>
<TH  WIDTH = 20% ALIGN = CENTER>&Sayfa;</TH>
<TH  WIDTH = 25% ALIGN = CENTER>&SonrakiSayfa;</TH>
     </TR>
     <TR>
<TH ALIGN = CENTER>BAŞLIKLA:</TH>
<TH COLSPAN = 3 ALIGN = CENTER>NAZMULA:</TH>
     </TR>
     <TR>
<TD VALIGN = Top><b><big><i><br>&#BAŞLIKLAR;&###&Sayfalara_Linkler;&BAŞLIKLAR BURADA BİTİYOR;</i></big></b></TD>

<TD COLSPAN = 3 VALIGN = Top><br>

<TABLE CellPadding = 20>
     <TR>
<TD>&gövde1;</TD>
     </TR>
</TABLE>

</TD>
     </TR>
     <TR>
<TD>&nbsp;</TD>
<TH ALIGN = CENTER>&ÖncekiSayfa1;</TH>
<TH ALIGN = CENTER>&Sayfa1;</TH>
<TH ALIGN = CENTER>&SonrakiSayfa1;</TH>
     </TR>
</TABLE>
"
                My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Hypertml_Table1.txt", writeLink, False)
            Case "Table3"
                ' The one-column form of Table1: the body takes the whole width, with no title column.
                writeLink = "
<TABLE BORDER = 1 WIDTH = 100% cellpadding = 2 cellspacing = 0  bgcolor=#b8f8c4>     <TR>
<TH  WIDTH = 30% ALIGN = CENTER>&nbsp;HOME PAGE&nbsp;</TH>
<TH  WIDTH = 25% ALIGN = CENTER>&ÖncekiSayfa;</TH>
<TH  WIDTH = 20% ALIGN = CENTER>&Sayfa;</TH>
<TH  WIDTH = 25% ALIGN = CENTER>&SonrakiSayfa;</TH>
     </TR>
     <TR>
<TD COLSPAN = 4 VALIGN = Top><br>

<TABLE CellPadding = 20>
     <TR>
<TD>&gövde1;</TD>
     </TR>
</TABLE>

</TD>
     </TR>
     <TR>
<TD>&nbsp;</TD>
<TH ALIGN = CENTER>&ÖncekiSayfa1;</TH>
<TH ALIGN = CENTER>&Sayfa1;</TH>
<TH ALIGN = CENTER>&SonrakiSayfa1;</TH>
     </TR>
</TABLE>
"
                My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Hypertml_Table3.txt", writeLink, False)
            ' A single row of four fixed links, each opening Adres00n.htm in the frame named
            ' mainFrame, which is the frame name the Index frameset declares.
            Case "Table2"
                writeLink = "     
     <TR>
<TD ALIGN=CENTER WIDTH=25%><a href=" & Chr(34) & "Adres001.htm" & Chr(34) & " target=mainFrame style=" & Chr(34) & "text-decoration:none;" & Chr(34) & "> <span style=" & Chr(34) & "font-weight:bold;font-size:10pt;" & Chr(34) & ">Sayfa001</span></a></TD>
<TD ALIGN=CENTER WIDTH=25%><a href=" & Chr(34) & "Adres002.htm" & Chr(34) & " target=mainFrame style=" & Chr(34) & "text-decoration:none;" & Chr(34) & "> <span style=" & Chr(34) & "font-weight:bold;font-size:10pt;" & Chr(34) & ">Sayfa002</span></a></TD>
<TD ALIGN=CENTER WIDTH=25%><a href=" & Chr(34) & "Adres003.htm" & Chr(34) & " target=mainFrame style=" & Chr(34) & "text-decoration:none;" & Chr(34) & "> <span style=" & Chr(34) & "font-weight:bold;font-size:10pt;" & Chr(34) & ">Sayfa003</span></a></TD>
<TD ALIGN=CENTER WIDTH=25%><a href=" & Chr(34) & "Adres004.htm" & Chr(34) & " target=mainFrame style=" & Chr(34) & "text-decoration:none;" & Chr(34) & "> <span style=" & Chr(34) & "font-weight:bold;font-size:10pt;" & Chr(34) & ">Sayfa004</span></a></TD>
     </TR>
"
                My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Hypertml_Table2.txt", writeLink, False)
            ' &Başlik; and &Gövde; are written as literal text; nothing in this method fills them.
            Case "MarkerLanguage"
                writeLink = "
<HTML>
<HEAD>
        <META http-equiv=" & Chr(34) & "Content-Type" & Chr(34) & " content=" & Chr(34) & "text/html; charset=utf-8" & Chr(34) & " />
        <META name=" & Chr(34) & "Description" & Chr(34) & " content=" & Chr(34) & "Description of your site" & Chr(34) & ">
        <META name=" & Chr(34) & "keywords" & Chr(34) & " content=" & Chr(34) & "keywords describing your site" & Chr(34) & ">
        <META name=" & Chr(34) & "rating" & Chr(34) & " content=" & Chr(34) & "General" & Chr(34) & ">
        <META name=" & Chr(34) & "robots" & Chr(34) & " content=" & Chr(34) & "all" & Chr(34) & ">
        <TITLE>&Başlik;</TITLE>
</HEAD>
<BODY>
&Gövde;</BODY>
</HTML>
"
                My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\HyperMarkerLanguage.txt", writeLink, False)
            ' A two-frame page: a 15% column loading linkler.html and an 85% column named
            ' mainFrame loading mainFrame.html.
            Case "Index"
                writeLink = "
<HTML>

<HEAD>
        <META name=" & Chr(34) & "Description" & Chr(34) & " content=" & Chr(34) & "Description of your site" & Chr(34) & ">
        <META name=" & Chr(34) & "keywords" & Chr(34) & " content=" & Chr(34) & "keywords describing your site" & Chr(34) & ">
        <META name=" & Chr(34) & "rating" & Chr(34) & " content=" & Chr(34) & "General" & Chr(34) & ">
        <META name=" & Chr(34) & "robots" & Chr(34) & " content=" & Chr(34) & "all" & Chr(34) & ">
        <TITLE>&Başlik;</TITLE>
</HEAD>

<Frameset Cols = " & Chr(34) & "15%,85%" & Chr(34) & ">
<Frame NAME = linkler SRC = " & Chr(34) & "linkler.html" & Chr(34) & ">
<Frame NAME = mainFrame SRC = " & Chr(34) & "mainFrame.html" & Chr(34) & ">
</FRAMESET>

</HTML>
"
                My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Hypertml_Index.txt", writeLink, False)
            ' The &Sayfa_link_satır_ek; marker sits inside the table, so rows put in its place
            ' appear under the caption.
            Case "linkler"
                writeLink = "
<HTML>
<HEAD>
        <META name=" & Chr(34) & "Description" & Chr(34) & " content=" & Chr(34) & "Description of your site" & Chr(34) & ">
        <META name=" & Chr(34) & "keywords" & Chr(34) & " content=" & Chr(34) & "keywords describing your site" & Chr(34) & ">
        <META name=" & Chr(34) & "rating" & Chr(34) & " content=" & Chr(34) & "General" & Chr(34) & ">
        <META name=" & Chr(34) & "robots" & Chr(34) & " content=" & Chr(34) & "all" & Chr(34) & ">
        <TITLE>&Başlik;</TITLE>
</HEAD>
<BODY bgcolor=#F7B7C0>


<BR>

<TABLE  Border = 0 CellPadding = 0 CellSpacing = 0 WIDTH=95% ALIGN=CENTER bgcolor=#F7B7C0>
     <CAPTION><span style=" & Chr(34) & "font-weight:bold;font-size:12pt;" & Chr(34) & "><i>Caprakla:</i></span></CAPTION>
<TR></TR><BR>

&Sayfa_link_satır_ek;

</TABLE>
" & vbLf & "
</BODY>
</HTML>
"
                My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Hypertml_linkler.txt", writeLink, False)
        End Select
    End Sub

    ''' <summary>
    ''' Menu options are stored under HKCU\GalteZaKey as the strings "True"/"False".
    ''' </summary>
    Private Sub TitleLinksMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TitleLinksMenuItem.Click 'Başlık ve linkleri alma seçeneklerini belirler
        ' Flips the check and stores the new state under a value named after this menu item, so
        ' the choice is kept across runs.
        If TitleLinksMenuItem.Checked = False Then
            TitleLinksMenuItem.Checked = True
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "TitleLinksMenuItem", "True")
        Else
            TitleLinksMenuItem.Checked = False
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "TitleLinksMenuItem", "False")
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other toggles here, this one only flips the check mark and writes nothing to the
    ''' registry.
    ''' </summary>
    Private Sub PtitleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtitleToolStripMenuItem.Click
        If PtitleToolStripMenuItem.Checked = False Then
            PtitleToolStripMenuItem.Checked = True
        Else
            PtitleToolStripMenuItem.Checked = False
        End If
    End Sub

    Private Sub TotopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TotopToolStripMenuItem.Click
        If TotopToolStripMenuItem.Checked = False Then
            TotopToolStripMenuItem.Checked = True
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "TotopToolStripMenuItem", "True")
        Else
            TotopToolStripMenuItem.Checked = False
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "TotopToolStripMenuItem", "False")
        End If
    End Sub

    Private Sub TablePageLinksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TablePageLinksToolStripMenuItem.Click
        If TablePageLinksToolStripMenuItem.Checked = False Then
            TablePageLinksToolStripMenuItem.Checked = True
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "TablePageLinksToolStripMenuItem", "True")
        Else
            TablePageLinksToolStripMenuItem.Checked = False
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "TablePageLinksToolStripMenuItem", "False")
        End If

    End Sub

    ''' <summary>
    ''' Takes text whose first line is the page's file path, followed by CRLF and the page HTML, and
    ''' returns that HTML without the path line, wrapped in the navigation table. A non-blank
    ''' selectOptionStr is an &lt;option&gt; list used as the page selector. There is no As clause,
    ''' so the result is typed Object.
    ''' </summary>
    Private Function TablePageLinks(ByVal aString As String, ByVal selectOptionStr As String)

        Dim nextPage001, previousPage001, bastarihtml As String
        Dim currentPageStr As String
        Dim linkBase, sıradakiLink As String
        Dim sondugumitemp As String
        Dim curLength As Long

        Dim regulationNumber As Integer = 0

        curLength = 0
        ' IndexOfAny(vbCrLf) treats the string as the characters CR and LF and finds the first of
        ' either. Removing up to that index + 2 drops the path line and a CRLF pair, so the line
        ' must end in CRLF, not a lone LF.
        bastarihtml = aString.Substring(0, aString.IndexOfAny(vbCrLf)) 'Path
        aString = aString.Remove(0, aString.IndexOfAny(vbCrLf) + 2)

        Dim ReadTable As String

        Dim nextPage001STRRD, bastarihSTR As String
        Dim pageNumberSTR As String

        ' Table1 is used only when titles are on and the combo box shows exactly "2 Column (Titles
        ' and Body)"; any other text gives the one-column Table3.
        If (TitleLinksMenuItem.Checked = True) And (TableColumsToolStripComboBox.Text = "2 Column (Titles and Body)") Then
            ReadTable = "Table1"
        Else
            ReadTable = "Table3"
        End If

        ' Recreating a missing template ensures the read below finds a file, while an existing,
        ' possibly edited file is used as it is.
        If Not My.Computer.FileSystem.FileExists(Application.StartupPath & "\Hypertml_" & ReadTable & ".txt") Then
            LinklersUAT(ReadTable)
        End If

        ReadTable = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\Hypertml_" & ReadTable & ".txt")

        bastarihSTR = Mid(bastarihtml, 1, bastarihtml.LastIndexOf("."))
        ' Mid is 1-based and LastIndexOf 0-based, so + 2 starts just after the last backslash. For
        ' "C:\docs\page007.html" the backslash is at index 7 and Mid starts at position 9, giving
        ' "page007.html".
        bastarihSTR = Mid(bastarihtml, bastarihtml.LastIndexOf("\") + 2)
        ' The page number is the three characters just before the last dot of the file name. For
        ' "C:\docs\page007.html", bastarihSTR is "page007.html" and this yields "007"; names
        ' without three digits there, or shorter than three characters, fall into the Catch below.
        Try
            pageNumberSTR = Mid(bastarihSTR, bastarihSTR.LastIndexOf(".") - 2, 3)
            regulationNumber = Int(pageNumberSTR)
        Catch
            MsgBox("Page number of " & bastarihtml & " can not be found! " & "and page number assinged as " & "'1' ")
            pageNumberSTR = "001"
            regulationNumber = 1
        End Try

        ' Discards the parsed number and counts the files at the top level of the page's folder
        ' with the same extension ("*.html" in the example); this count is treated as the last
        ' page number.
        regulationNumber = 0
        For Each linkBase In My.Computer.FileSystem.GetFiles(Mid(bastarihtml, 1, bastarihtml.LastIndexOf("\")), FileIO.SearchOption.SearchTopLevelOnly, "*." & Mid(bastarihtml, bastarihtml.LastIndexOf(".") + 2))
            regulationNumber = regulationNumber + 1
        Next

        ' Pads the count to three digits, so 12 files give "012"; counts of 1000 or more stay
        ' unpadded.
        nextPage001STRRD = regulationNumber
        If nextPage001STRRD.Length = 1 Then
            nextPage001STRRD = "00" & nextPage001STRRD
        ElseIf nextPage001STRRD.Length = 2 Then
            nextPage001STRRD = "0" & nextPage001STRRD
        End If

        ' pageNumberSTR is a String, compared and subtracted as a number by late conversion: "007"
        ' - 1 is 6, which becomes "006" after padding. Page "001" gives "000", which the link code
        ' below treats as having no previous page.
        If pageNumberSTR > 0 Then
            previousPage001 = pageNumberSTR - 1
        Else
            previousPage001 = ""
        End If

        If previousPage001.Length = 1 Then
            previousPage001 = "00" & previousPage001
        ElseIf previousPage001.Length = 2 Then
            previousPage001 = "0" & previousPage001
        End If

        ' "007" + 1 is numeric addition here, giving 8 and then "008"; the only limit at the top
        ' end is the comparison with the file count below.
        nextPage001 = pageNumberSTR + 1

        If nextPage001.Length = 1 Then
            nextPage001 = "00" & nextPage001
        ElseIf nextPage001.Length = 2 Then
            nextPage001 = "0" & nextPage001
        End If

        sondugumitemp = ""

        Dim previousLink001 As String
        Dim nextLink001 As String

        '~~~~Önceki sayfaya link~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        If previousPage001 <> "000" Then
            ' The href is the file name with its three digits swapped. Mid up to LastIndexOf(".")
            ' - 3 keeps "page", then comes the new number, and Mid from LastIndexOf(".") + 1 keeps
            ' ".html", so page007 links to "page006.html". sondugumitemp is empty, so the link is
            ' relative to the page's folder.
            previousLink001 = "<a href=" & Chr(34) & sondugumitemp & Mid(bastarihSTR, 1, bastarihSTR.LastIndexOf(".") - 3) & previousPage001 & Mid(bastarihSTR, bastarihSTR.LastIndexOf(".") + 1) & Chr(34) & ">" & previousPage001 & "</a>"
        Else
            previousLink001 = "&nbsp;"
        End If

        currentPageStr = pageNumberSTR

        ' The next link is dropped when the current number equals the padded file count as
        ' strings: with 12 files, page "012" gets "&nbsp;". Both sides must be three-digit strings
        ' for this to match.
        If pageNumberSTR <> nextPage001STRRD Then
            nextLink001 = "<a href=" & Chr(34) & sondugumitemp & Mid(bastarihSTR, 1, bastarihSTR.LastIndexOf(".") - 3) & nextPage001 & Mid(bastarihSTR, bastarihSTR.LastIndexOf(".") + 1) & Chr(34) & ">" & nextPage001 & "</a>"
        Else
            nextLink001 = "&nbsp;"
        End If

        ' Count 1 replaces only the first occurrence, which fills the header; the footer uses its
        ' own "1" placeholders, filled in the second pass.
        ReadTable = Replace(ReadTable, "&ÖncekiSayfa;", previousLink001, 1, 1)

        If Trim(selectOptionStr) <> "" Then
            ' Marks as selected the option whose value ends in the current number plus ".html" and
            ' whose text is that number, compared case-insensitively. For example, value
            ' "...007.html" with text 007 gains " selected". The list then fills the header's page
            ' cell in place of the bare number.
            selectOptionStr = Replace(selectOptionStr, currentPageStr & ".html" & Chr(34) & ">" & currentPageStr & "</option>", currentPageStr & ".html" & Chr(34) & " selected>" & currentPageStr & "</option>", 1, -1, CompareMethod.Text)
            ReadTable = Replace(ReadTable, "&Sayfa;", selectOptionStr, 1, 1)
        Else
            ReadTable = Replace(ReadTable, "&Sayfa;", currentPageStr, 1, 1)
        End If

        ReadTable = Replace(ReadTable, "&SonrakiSayfa;", nextLink001, 1, 1)

        '~~~~Önceki sayfaya link~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        If previousPage001 <> "000" Then
            ' The footer pass uses the same link rules but shows "<<<<" and ">>>>" as the link
            ' text instead of page numbers.
            previousLink001 = "<a href=" & Chr(34) & sondugumitemp & Mid(bastarihSTR, 1, bastarihSTR.LastIndexOf(".") - 3) & previousPage001 & Mid(bastarihSTR, bastarihSTR.LastIndexOf(".") + 1) & Chr(34) & ">" & "<<<<</a>"
        Else
            previousLink001 = "&nbsp;"
        End If

        currentPageStr = pageNumberSTR

        If pageNumberSTR <> nextPage001STRRD Then
            nextLink001 = "<a href=" & Chr(34) & sondugumitemp & Mid(bastarihSTR, 1, bastarihSTR.LastIndexOf(".") - 3) & nextPage001 & Mid(bastarihSTR, bastarihSTR.LastIndexOf(".") + 1) & Chr(34) & ">" & ">>>></a>"
        Else
            nextLink001 = "&nbsp;"
        End If

        ReadTable = Replace(ReadTable, "&ÖncekiSayfa1;", previousLink001, 1, 1)
        ReadTable = Replace(ReadTable, "&Sayfa1;", currentPageStr, 1, 1)
        ReadTable = Replace(ReadTable, "&SonrakiSayfa1;", nextLink001, 1, 1)

        ' InStr is 1-based, so the minus one takes exactly the template text before &gövde1;.
        sıradakiLink = Mid(ReadTable, 1, InStr(ReadTable, "&gövde1;", CompareMethod.Text) - 1)
        ' Finds "<body" case-insensitively, then the ">" that closes that tag, searching from
        ' three characters on so the tag's attributes are passed over. The header goes right after
        ' it; a page without "<body" gets no header.
        curLength = InStr(aString, "<body", CompareMethod.Text)
        If curLength > 0 Then curLength = InStr(curLength + 3, aString, ">", CompareMethod.Text)
        If curLength > 0 Then
            aString = Mid(aString, 1, curLength) & vbCrLf & sıradakiLink & Mid(aString, curLength + 1)
        End If

        ' + 8 is the length of "&gövde1;", so the footer text starts just after the marker. It is
        ' inserted before "</body", or not at all if the page has none.
        sıradakiLink = Mid(ReadTable, InStr(ReadTable, "&gövde1;", CompareMethod.Text) + 8)
        curLength = InStr(aString, "</body", CompareMethod.Text)
        If curLength > 0 Then
            aString = Mid(aString, 1, curLength - 1) & vbCrLf & sıradakiLink & Mid(aString, curLength)
        End If

        ' Every "margin-bottom:0pt;" in the page, matched case-insensitively, gains a 20pt left
        ' margin, which indents those elements inside the table cell.
        aString = Replace(aString, "margin-bottom:0pt;", "margin-bottom:0pt;margin-left:20pt;", 1, -1, CompareMethod.Text)

        Return aString

    End Function


    ''' <summary>
    ''' Acts on the mode shown in Label2. In search mode it stores TextBox3 and TextBox4 and runs
    ''' the link-fix menu command. In file-regulation mode it steps through numbered pairs, using a
    ''' label of the form "total/step: ... ?n TITLE: name" as its state.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim regulationName, searching, searchResult As String
        Dim regulationNumber As Integer, saveNumber As Integer

        regulationName = Label2.Text
        ' The name is everything after "TITLE: " and is carried into the next label unchanged.
        regulationName = regulationName.Substring(regulationName.IndexOf("TITLE: ") + 7)

        ' A nonzero InStr counts as True, so this tests whether the label contains "SEARCH" in any
        ' case; the "FILE REGULATIONS: " test below is case-sensitive.
        If InStr(Label2.Text, "SEARCH", CompareMethod.Text) Then

            searching = TextBox3.Text
            searchResult = TextBox4.Text

            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "aranan", searching)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "sonuç", searchResult)

            ' DoEvents lets pending UI messages run before the menu command is invoked.
            Application.DoEvents()
            LinkDüzeltmeToolStripMenuItem.PerformClick()

        ElseIf InStr(Label2.Text, "FILE REGULATIONS: ") Then

            searching = Label2.Text '23/26: FILE REGULATIONS: Save number?84 TITLE: 2006

            ' For "23/26: FILE REGULATIONS: ...", regulationNumber gets 23 from the text before
            ' "/". saveNumber gets 26 from the text between "/" and the first ":": the slash is at
            ' 3 and the colon at 6, so the length is 2.
            regulationNumber = Mid(searching, 1, InStr(searching, "/", CompareMethod.Text) - 1)
            saveNumber = Mid(searching, InStr(searching, "/", CompareMethod.Text) + 1, InStr(searching, ":") - (InStr(searching, "/", CompareMethod.Text) + 1))

            Dim selectedPageNumber As Integer
            ' On step 1 the page number is forced to 1. Later steps read it with Val from the text
            ' after "?", which stops at the "T" of TITLE, so "?84 TITLE: 2006" yields 84.
            If saveNumber = 1 Then
                selectedPageNumber = 1
            Else
                selectedPageNumber = Val(Mid(searching, InStr(searching, "?", CompareMethod.Text) + 1))
            End If

            ' Pairs are saved under zero-based names, so step 1 writes "aranan0" and "sonuç0"; &
            ' binds looser than - and +, so "aranan" & saveNumber - 1 means "aranan" & (saveNumber
            ' - 1). For example, "3/1: ... ?5 TITLE: X" saves index 0, becomes "3/2: ... ?2 TITLE:
            ' X" and loads "aranan1" and "sonuç1".
            If saveNumber < regulationNumber Then
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "aranan" & saveNumber - 1, TextBox3.Text)
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "sonuç" & saveNumber - 1, TextBox4.Text)
                Label2.Text = regulationNumber & "/" & saveNumber + 1 & ": FILE REGULATIONS: Save number?" & selectedPageNumber + 1 & " TITLE: " & regulationName

                Try
                    ' "" is the default when the value name is missing; any error while reading is
                    ' ignored and the boxes keep what they hold.
                    TextBox3.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "aranan" & saveNumber, "")
                    TextBox4.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GalteZaKey", "sonuç" & saveNumber, "")
                Catch

                End Try

            Else
                ' On the last step (saveNumber not below the total), the pair is saved. The "?"
                ' number is stored as "regulationNumber" only if it differs from the total.
                ' Control then returns to the file-regulations menu command with Panel2 hidden.
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "aranan" & saveNumber - 1, TextBox3.Text)
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "sonuç" & saveNumber - 1, TextBox4.Text)
                If selectedPageNumber <> regulationNumber Then
                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GalteZaKey", "regulationNumber", selectedPageNumber)
                    MsgBox("Regulation Number changed from " & regulationNumber & " to " & selectedPageNumber)
                End If
                Label2.Text = "CONTINUE FILE REGULATIONS"

                Panel2.Visible = False

                FilesRegulationsToolStripMenuItem.PerformClick()

            End If

        End If

    End Sub

End Class
