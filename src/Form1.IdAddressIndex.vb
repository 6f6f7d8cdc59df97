' Finds node and road IDs in map text by regex, reports repeated RoadID values to a log file, and
' builds an address index. The index step gives each labelled polyline, polygon or POI section a
' ";ID-block=n" marker line in a copy of the map, and writes one semicolon-separated row per
' marked section to a CSV. Button45 runs the duplicate report and Button51 runs the indexer,
' calling addbase once per qualifying section with a label list, an address list and a
' StringBuilder that persist across those calls. rengtime formats the elapsed time shown in both
' final messages. The checkbox handlers enable dependent controls only while their parent option
' is checked.
Imports System.Text.RegularExpressions

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Three regex alternatives are tried: "NodN=a,b," keeps the third number (for "Nod1=5,17,"
    ''' that is 17), "Nod=x" followed by whitespace keeps x, and "TraffPoints=a,b,c" keeps all
    ''' three. IDs are returned in order of first appearance without repeats; List.Contains makes
    ''' each check linear, so long maps slow down quadratically.
    ''' </summary>
    Public Function FindNodeIds(ByVal Sourcen As String) As List(Of Integer)
        Dim regex As Regex = New Regex("(Nod(\d*)=(\d*),(?<nod>\d*),)|(Nod=(?<nodrs>(\d*))\s)|(TraffPoints=(?<traf1>\d*),(?<traf2>\d*),(?<traf3>\d*))")
        Dim match As Match
        Dim MC As MatchCollection = regex.Matches(Sourcen)

        Dim nods As New List(Of Integer)
        For Each match In MC
            ' Each Match comes from only one alternative, so the groups of the other alternatives
            ' are empty and the empty-string checks skip them; \d* can also match nothing.
            If match.Groups("nod").Value <> "" Then
                ' Trim result is converted to Integer implicitly, so a digit run too large for
                ' Integer raises an overflow exception.
                Dim tempnod As Integer = Trim(match.Groups("nod").Value)
                If nods.Contains(tempnod) = False Then
                    nods.Add(tempnod)
                End If
            End If

            If match.Groups("nodrs").Value <> "" Then
                Dim tempnodrs As Integer = Trim(match.Groups("nodrs").Value)
                If nods.Contains(tempnodrs) = False Then
                    nods.Add(tempnodrs)
                End If
            End If


            If match.Groups("traf1").Value <> "" Then
                Dim tempnodtraf1 As Integer = Trim(match.Groups("traf1").Value)
                If nods.Contains(tempnodtraf1) = False Then
                    nods.Add(tempnodtraf1)
                End If
            End If
            If match.Groups("traf2").Value <> "" Then
                Dim tempnodtraf2 As Integer = Trim(match.Groups("traf2").Value)
                If nods.Contains(tempnodtraf2) = False Then
                    nods.Add(tempnodtraf2)
                End If
            End If
            If match.Groups("traf3").Value <> "" Then
                Dim tempnodtraf3 As Integer = Trim(match.Groups("traf3").Value)
                If nods.Contains(tempnodtraf3) = False Then
                    nods.Add(tempnodtraf3)
                End If
            End If


        Next

        Return nods
    End Function

    ''' <summary>
    ''' Collects "RoadID=x" values that are followed by whitespace, plus both numbers of
    ''' "TraffRoads=a,b", deduplicated in first-seen order the same way as FindNodeIds.
    ''' </summary>
    Public Function FindRoadIds(ByVal Sourcen As String) As List(Of Integer)
        Dim regex As Regex = New Regex("(RoadID=(?<rod>\d*)\s)|(TraffRoads=(?<traf1>\d*),(?<traf2>\d*))")
        Dim match As Match
        Dim MC As MatchCollection = regex.Matches(Sourcen)

        Dim rod As New List(Of Integer)
        For Each match In MC
            If match.Groups("rod").Value <> "" Then
                Dim temp As Integer = Trim(match.Groups("rod").Value)

                If rod.Contains(temp) = False Then
                    rod.Add(temp)
                End If
            End If

            If match.Groups("traf1").Value <> "" Then
                Dim temp1 As Integer = Trim(match.Groups("traf1").Value)
                If rod.Contains(temp1) = False Then
                    rod.Add(temp1)
                End If
            End If

            If match.Groups("traf2").Value <> "" Then
                Dim temp2 As Integer = Trim(match.Groups("traf2").Value)
                If rod.Contains(temp2) = False Then
                    rod.Add(temp2)
                End If
            End If
        Next

        Return rod
    End Function

    ''' <summary>
    ''' The first occurrence of each RoadID is only remembered, and every later occurrence adds its
    ''' matched text to the result. An ID seen three times gives two lines; no repeats gives an
    ''' empty string.
    ''' </summary>
    Public Function FindDoubleRoadIds(ByVal Sourcen As String) As String
        Dim regex As Regex = New Regex("RoadID=(?<rod>\d*)\s")
        Dim match As Match
        Dim MC As MatchCollection = regex.Matches(Sourcen)
        Dim rod As New List(Of Integer)
        Dim outs As String = ""

        For Each match In MC
            If match.Groups("rod").Value <> "" Then
                Dim temp As Integer = Trim(match.Groups("rod").Value)

                If rod.Contains(temp) Then
                    ' match.Value still holds "RoadID=" and the whitespace character \s consumed,
                    ' so each reported line carries that character before the added vbCrLf.
                    outs += match.Value & vbCrLf
                Else
                    rod.Add(temp)
                End If
            End If
        Next

        Return outs

    End Function
    ''' <summary>
    ''' Splits the interval into whole hours, leftover minutes and leftover seconds by subtracting
    ''' the larger unit. For 3725 seconds: hours 1, minutes 62 - 60 = 2, seconds 3725 - 3720 = 5,
    ''' giving "1:02:05". Only minutes and seconds are padded to two digits.
    ''' </summary>
    Public Function rengtime(ByVal curdat As Date, ByVal curdat2 As Date) As String
        Dim outs As String
        Dim hour As String = DateDiff("H", curdat, curdat2)
        Dim min As String = DateDiff("n", curdat, curdat2) - 60 * DateDiff("h", curdat, curdat2)
        Dim sec As String = DateDiff("s", curdat, curdat2) - 60 * DateDiff("n", curdat, curdat2)
        If min.Length = 1 Then min = "0" & min
        If sec.Length = 1 Then sec = "0" & sec
        outs = hour & ":" & min & ":" & sec
        Return outs
    End Function
    ''' <summary>
    ''' CheckBox15 gates CheckBox14; clearing 14 here also raises CheckBox14_CheckedChanged, which
    ''' updates the controls it shares with CheckBox17.
    ''' </summary>
    Private Sub CheckBox15_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox15.CheckedChanged
        If CheckBox15.Checked = False Then
            CheckBox14.Checked = False
            TextBox29.Enabled = False
            CheckBox14.Enabled = False
        Else
            CheckBox14.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' TextBox30, TextBox36 and Button43 are shared with CheckBox17, so they are disabled only when
    ''' both boxes are clear; TextBox29 belongs to this box alone.
    ''' </summary>
    Private Sub CheckBox14_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox14.CheckedChanged
        If CheckBox14.Checked = False Then
            If CheckBox17.Checked = False Then
                TextBox30.Enabled = False
                TextBox36.Enabled = False
                Button43.Enabled = False
                TextBox29.Enabled = False
            Else
                TextBox29.Enabled = False
            End If
        Else
            TextBox36.Enabled = True
            TextBox30.Enabled = True
            Button43.Enabled = True
            TextBox29.Enabled = True

        End If
    End Sub
    ''' <summary>
    ''' Mirrors CheckBox15: CheckBox16 gates CheckBox17 and TextBox32.
    ''' </summary>
    Private Sub CheckBox16_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox16.CheckedChanged
        If CheckBox16.Checked = False Then
            CheckBox17.Checked = False
            TextBox32.Enabled = False
            CheckBox17.Enabled = False
        Else
            CheckBox17.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Mirror of CheckBox14_CheckedChanged; shared controls stay enabled while CheckBox14 is still
    ''' checked.
    ''' </summary>
    Private Sub CheckBox17_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox17.CheckedChanged
        If CheckBox17.Checked = False Then
            If CheckBox14.Checked = False Then
                TextBox30.Enabled = False
                TextBox36.Enabled = False
                Button43.Enabled = False
                TextBox32.Enabled = False
            Else
                TextBox32.Enabled = False
            End If
        Else
            TextBox36.Enabled = True
            TextBox30.Enabled = True
            Button43.Enabled = True
            TextBox32.Enabled = True

        End If
    End Sub

    'Поиск и дубликаты ID
    Private Sub Button41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button41.Click
        MsgBox("                        Утилита ID " & vbCrLf & vbCrLf & _
        "Данная утилита - ищет в файле mp все" & vbCrLf & "ID узлов и дорог. " & vbCrLf & _
         "Возможность получения" & vbCrLf & "последнего параметра счетчика без изменения" & vbCrLf & _
         "в фале карты. " & vbCrLf & "Возможность поочередной или одновременной" & vbCrLf & _
         "обработки узлов и дорог." & vbCrLf & "Утилита работает довольно медленно, при обработке" & vbCrLf & _
         "11мб файла карты Киева на персчет узлов " & vbCrLf & "потребовалось примерно 60мин")
    End Sub
    Private Sub Button47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button47.Click

        OpenFileDialog1.Filter = "MP files (*.mp)|*.mp|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        ' The dialog result is not checked, so the text box takes whatever FileName holds after
        ' the dialog closes, including after Cancel.
        OpenFileDialog1.ShowDialog()
        TextBox34.Text = OpenFileDialog1.FileName

    End Sub
    Private Sub Button48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button48.Click

        SaveFileDialog1.Filter = "TXT files (*.txt)|*.txt|All files (*.*)|*.*"

        SaveFileDialog1.ShowDialog()
        TextBox35.Text = SaveFileDialog1.FileName

    End Sub
    Private Sub Button40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button40.Click
        MsgBox("                        Утилита ID " & vbCrLf & _
               vbCrLf & "Данная утилита - ищет в файле mp все" & vbCrLf & _
               "дубликаты ID дорог. " & vbCrLf & _
                "Найденные ID дубликаты записываются" & vbCrLf & _
                "в лог-файл для последующего исправления." & vbCrLf & _
                "Дубликаты ID узлов - нодов ищет MapEdit.")

    End Sub
    Private Sub Button45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button45.Click
        ' Both the map path and the log path are required before reading starts.
        If TextBox34.Text = "" Or TextBox35.Text = "" Then

            MsgBox("Укажите путь к файлу mp!")
            Exit Sub
        End If
        Dim startdat As Date = Date.Now
        Dim outdblrod As String = "Найденные дубликаты ID в линиях:" & vbCrLf & vbCrLf
        Dim sourcetxt As String
        Dim list As List(Of Integer)
        Dim outs() As String
        Dim i As Integer
        Dim retext As String = ""
        i = 0


        list = New List(Of Integer)
        Cursor = Cursors.WaitCursor
        Label18.Text = "Считываем файл..."
        Label18.Refresh()

        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = 11
        ProgressBar1.Value = 1


        ' The whole map is read in the system default code page; the writes use the same encoding,
        ' so non-ASCII labels keep their bytes.
        sourcetxt = My.Computer.FileSystem.ReadAllText(TextBox34.Text, System.Text.Encoding.Default)

        ProgressBar1.Value = 2
        ' DoEvents lets the progress bar and labels repaint during long synchronous work, and it
        ' also lets other button clicks run in the middle of it.
        Application.DoEvents()

        Label18.Refresh()
        Label18.Text = "Ищем ID линий..."

        retext = FindDoubleRoadIds(sourcetxt)
        outs = retext.Split(vbCr)
        ' In a CRLF file \s takes the CR at the end of each RoadID line and vbCrLf adds one more,
        ' so each reported line holds two CRs and the piece count is halved. With no duplicates
        ' Split gives one piece, and 1 \ 2 is 0, so no log is written.
        i = outs.Length \ 2
        ProgressBar1.Value = 3

        If i > 0 Then
            ' The log is written only when duplicates were found, and it replaces any existing
            ' file rather than appending.
            My.Computer.FileSystem.WriteAllText(TextBox35.Text, outdblrod & retext, False, System.Text.Encoding.Default)
        End If

        ProgressBar1.Value = 4
        Cursor = Cursors.Default
        Application.DoEvents()

        Label18.Text = "Работа завершена!"
        Label18.Refresh()

        Dim endate As Date = Date.Now
        ProgressBar1.Value = 11
        MsgBox("        Завершено " & vbCrLf & _
             "Найдено дубликатов ID дорог " & i & vbCrLf & "Время обработки " & rengtime(startdat, endate))
        ProgressBar1.Value = 0
        Label18.Text = " "
        Label18.Refresh()
    End Sub
#Region "Индексатор"
    ''' <summary>
    ''' Reads the map in TextBox33, removes old markers, splits off the header, cuts the rest on
    ''' "[END]" and rewrites every section to TextBox40, indexing the checked types. The CSV goes to
    ''' TextBox37 only after all sections are done.
    ''' </summary>
    Private Sub Button51_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button51.Click
        If TextBox33.Text = "" Or TextBox37.Text = "" Or TextBox40.Text = "" Then
            MsgBox("Укажите пути к файлам!")
            Exit Sub
        End If
        If CheckBox18.Checked = False And CheckBox20.Checked = False And CheckBox21.Checked = False Then
            MsgBox("Требуется отметить хотябы 1 тип для индексации!")
            Exit Sub
        End If
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = 100
        Dim q As Integer = 0
        q = q + 1
        ProgressBar1.Value = q
        Dim startdat As Date = Date.Now
        Cursor = Cursors.WaitCursor
        Label18.Text = "Считываем файл..."
        Label18.Refresh()
        Dim sourcetxt As String
        sourcetxt = My.Computer.FileSystem.ReadAllText(TextBox33.Text, System.Text.Encoding.Default)

        q = q + 1
        ProgressBar1.Value = q
        Application.DoEvents()

        Label18.Refresh()
        Label18.Text = "Ищем блоки..."
        Dim head As String = ""
        Dim tempBlock As String = ""
        Dim labels As New List(Of String)
        Dim blocks() As String
        Dim addresses As New List(Of String)
        Dim ii, j As Integer
        Dim blocklength As Integer = 0
        ii = 0
        j = 0
        blocklength = 0

        Application.DoEvents()

        Label18.Refresh()
        Label18.Text = "Создаем заголовок..."
        ' Removing markers from an earlier run lets an already indexed map be indexed again
        ' without stacking marker lines; a marker counts only when CRLF follows it.
        sourcetxt = System.Text.RegularExpressions.Regex.Replace(sourcetxt, ";ID-block=(\d*)\r\n", "")
        q = q + 1
        ProgressBar1.Value = q

        ' "[PO" finds the first of [POI], [POLYLINE] or [POLYGON]. The header ends at the last
        ' blank line before it. If there is no such section or no blank line, a negative index
        ' reaches LastIndexOf or Substring and an exception is thrown.
        ii = sourcetxt.IndexOf("[PO", 0)
        j = sourcetxt.LastIndexOf(vbCrLf & vbCrLf, ii)
        head = sourcetxt.Substring(0, j)

        Application.DoEvents()

        Label18.Refresh()
        Label18.Text = "Индексируем блоки и создаем базу..."

        ' The text after the "[END]" of the final section becomes the last piece. The loop stops
        ' before it, and the block counts subtract one for it.
        blocks = Split(sourcetxt.Substring(j, sourcetxt.Length - j), "[END]")
        q = q + 1
        ProgressBar1.Value = q
        Application.DoEvents()
        Label58.Refresh()
        Label58.Text = "Всего блоков " & blocks.Length - 1


        Dim indexfile As New System.Text.StringBuilder

        ' Column order must match the row that addbase appends.
        indexfile.Append("id" & ";typ" & ";city" & ";label" & ";address" & ";coordinates" & ";block" & vbCrLf)
        ' Seeding index 0 means that after addbase has run for ID n, each list holds n + 1
        ' entries, so a list index equals the ID-block of the section that added the entry.
        labels.Add("labels")
        addresses.Add("adres")
        ' Starts the output map fresh with the header; every section is then appended.
        My.Computer.FileSystem.WriteAllText(TextBox40.Text, head & vbCrLf, False, System.Text.Encoding.Default)

        q = q + 1
        ProgressBar1.Value = q
        ' Resized so that each section advances the bar by one step and the later steps still fit
        ' under the maximum.
        ProgressBar1.Maximum = q + blocks.Length + 10
        Dim polycount As Integer = 0
        For k As Integer = 0 To blocks.Length - 2
            q = q + 1
            ProgressBar1.Value = q

            ' Removes the blank lines between sections, so each piece starts at its own header
            ' line; the write below adds the single separating line back.
            tempBlock = blocks(k).Replace(vbCrLf & vbCrLf, "")
            If CheckBox18.Checked = True And tempBlock.IndexOf("[POLYLINE]") <> -1 And (tempBlock.IndexOf("Label=") <> -1 Or tempBlock.IndexOf("StreetDesc=") <> -1) Then
                polycount = polycount + 1
                Dim temp As String = "[POLYLINE]"
                ' polycount rises before each call, so IDs run 1, 2, 3 across all indexed types
                ' together, matching the list alignment addbase relies on.
                tempBlock = addbase(polycount, tempBlock, labels, addresses, indexfile, temp)


            End If
            If CheckBox20.Checked = True And tempBlock.IndexOf("[POLYGON]") <> -1 And (tempBlock.IndexOf("Label=") <> -1 Or tempBlock.IndexOf("StreetDesc=") <> -1) Then
                polycount = polycount + 1
                Dim temp As String = "[POLYGON]"
                tempBlock = addbase(polycount, tempBlock, labels, addresses, indexfile, temp)

            End If
            If CheckBox21.Checked = True And tempBlock.IndexOf("[POI]") <> -1 And (tempBlock.IndexOf("Label=") <> -1 Or tempBlock.IndexOf("StreetDesc=") <> -1) Then
                polycount = polycount + 1
                Dim temp As String = "[POI]"
                tempBlock = addbase(polycount, tempBlock, labels, addresses, indexfile, temp)

            End If
            ' Every section is appended, whether indexed or not, so the output keeps every section
            ' before the last "[END]" in its original order. The file is reopened for each
            ' section.
            My.Computer.FileSystem.WriteAllText(TextBox40.Text, vbCrLf & tempBlock & "[END]" & vbCrLf, True, System.Text.Encoding.Default)
            Application.DoEvents()
            Label63.Refresh()
            Label63.Text = "Обработано " & k + 1

        Next
        My.Computer.FileSystem.WriteAllText(TextBox37.Text, indexfile.ToString, False, System.Text.Encoding.Default)
        q = q + 1
        ProgressBar1.Value = q

        ' blocklength keeps the raw piece count; the message subtracts one for the trailing piece.
        If blocks.Length > 0 Then
            blocklength = blocks.Length
        End If

        Cursor = Cursors.Default
        Application.DoEvents()

        Label18.Text = "Работа завершена!"
        Label18.Refresh()

        Dim endate As Date = Date.Now
        q = q + 1
        ProgressBar1.Value = q
        MsgBox("        Завершено " & vbCrLf & _
                "Обработано блоков " & blocklength - 1 & vbCrLf & _
                "Проиндексировано блоков " & polycount & vbCrLf & _
                "Время обработки " & rengtime(startdat, endate))
        ProgressBar1.Value = 0
        Label18.Text = " "
        Label18.Refresh()

        Label59.Text = " "
        Label58.Text = " "
        Label63.Text = " "

    End Sub
    ''' <summary>
    ''' Puts the marker line first, then pulls out city index, type, first coordinate pair, label
    ''' and street description, and appends one CSV row. Returns the marked section for the caller
    ''' to write. lablock and adrlock must gain exactly one entry per call, in ID order.
    ''' </summary>
    Public Function addbase(ByVal i As Integer, ByVal tempBlock As String, ByVal lablock As List(Of String), ByVal adrlock As List(Of String), ByVal indexfile As System.Text.StringBuilder, ByVal nzblock As String) As String
        tempBlock = ";ID-block=" & i & vbCrLf & tempBlock
        Dim adrstr As String = ""
        Dim kstr As String = ""

        Dim typstr As String = ""
        Dim tempekoord As String = ""
        ' The trailing [^\r\n] makes the regex give back one digit, so the match stops before CR.
        ' "CityIdx=12" followed by CRLF yields "12".
        Dim cityText As String = Replace(System.Text.RegularExpressions.Regex.Match(tempBlock, "CityIdx=(\d*)[^\r\n]").ToString, "CityIdx=", "")
        ' . matches CR, but the final [^\r\n] forces backtracking so CR is left out. "Type=ab"
        ' followed by CRLF yields "ab".
        typstr = Replace(System.Text.RegularExpressions.Regex.Match(tempBlock, "Type=(.*)[^\r\n]").ToString, "Type=", "")
        ' Only the first pair of unsigned decimals is taken, and "Data(\d*)" matches any numbered
        ' Data key. A pair with a minus sign does not match, which leaves the coordinates column
        ' empty.
        tempekoord = System.Text.RegularExpressions.Regex.Match(tempBlock, "Data(\d*)=\(\d*\.\d*,\d*\.\d*\)").ToString
        kstr = System.Text.RegularExpressions.Regex.Replace(tempekoord, "Data(\d*)=\((?<koord>\d*\.\d*,\d*\.\d*)\)", "${koord}").ToString

        ' The leading CRLF makes Label= count only at the start of a line, and semicolons are
        ' removed so the CSV columns stay aligned.
        Dim arlab As String = Replace(Replace(System.Text.RegularExpressions.Regex.Match(tempBlock, "\r\nLabel=(.*)[^\r\n]").ToString, vbCrLf & "Label=", ""), ";", "")

        ' A repeated label is written as a reference to the ID of its first section. If sections
        ' 1, 2 and 3 have labels A, B and A, row 3 gets "id1". A repeated empty label stays empty.
        If lablock.Contains(arlab) = True Then
            If arlab = "" Then
                arlab = ""
            Else
                arlab = "id" & lablock.IndexOf(arlab)
            End If
            ' The "^" placeholder keeps one entry per call, so later IndexOf results still equal
            ' ID-blocks.
            lablock.Add("^")
        Else
            lablock.Add(arlab)
        End If

        ' Street descriptions use the same line-start match, semicolon removal and back-reference
        ' scheme as labels, with their own list.
        Dim arradr As String = Replace(Replace(System.Text.RegularExpressions.Regex.Match(tempBlock, "\r\nStreetDesc=(.*)[^\r\n]").ToString, vbCrLf & "StreetDesc=", ""), ";", "")
        If adrlock.Contains(arradr) = True Then
            If arradr = "" Then
                arradr = ""
            Else
                arradr = "id" & adrlock.IndexOf(arradr)
            End If
            adrlock.Add("^")
        Else
            adrlock.Add(arradr)
        End If
        ' The row holds the ID, type, city index, label or reference, address or reference,
        ' coordinates and the section tag passed in.
        indexfile.Append(i & ";" & typstr & ";" & cityText & ";" & arlab & ";" & arradr & ";" & kstr & ";" & nzblock & vbCrLf)

        Application.DoEvents()
        Label59.Refresh()
        Label59.Text = "Проиндексировано " & i

        Return tempBlock
    End Function
    Private Sub Button46_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button46.Click
        OpenFileDialog1.Filter = "MP files (*.mp)|*.mp|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        OpenFileDialog1.ShowDialog()
        TextBox33.Text = OpenFileDialog1.FileName

        ' Both outputs are named after the map without its extension, so neither is the map itself.
        TextBox37.Text = System.IO.Path.ChangeExtension(OpenFileDialog1.FileName, Nothing) & "_IndexADR.csv"
        TextBox40.Text = System.IO.Path.ChangeExtension(OpenFileDialog1.FileName, Nothing) & "_IndexADR.mp"

    End Sub
    Private Sub Button50_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button50.Click
        SaveFileDialog1.Filter = "CSV files (*.csv)|*.csv|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        SaveFileDialog1.ShowDialog()
        TextBox37.Text = SaveFileDialog1.FileName

    End Sub

    Private Sub Button56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button56.Click
        SaveFileDialog1.Filter = "MP files (*.mp)|*.mp|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        SaveFileDialog1.ShowDialog()
        ' Replace changes every ".mp" in the path, case-sensitively, so a path without that text
        ' is kept as chosen.
        TextBox40.Text = Replace(SaveFileDialog1.FileName, ".mp", "_IndexADR.mp")
    End Sub
    Private Sub Button55_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button55.Click
        OpenFileDialog1.Filter = "CSV files (*.csv)|*.csv|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        OpenFileDialog1.ShowDialog()
        TextBox39.Text = OpenFileDialog1.FileName
    End Sub
    Private Sub Button53_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button53.Click

        OpenFileDialog1.Filter = "MP files (*.mp)|*.mp|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        OpenFileDialog1.ShowDialog()
        TextBox38.Text = OpenFileDialog1.FileName


    End Sub
#End Region

End Class
