' Implements two text-processing tools for mp map files, plus their path pickers and help
' messages. Button52 merges an edited semicolon-separated base back into a map whose blocks carry
' ";ID-block=" index comments, rewriting each block's Label, StreetDesc and CityIdx lines.
' Button60 scans POI blocks with the listed Type codes for CityIdx lines and missing City=Y,
' writes a log, and can also write a corrected copy of the map. The dialog buttons fill the
' TextBoxes that the processing handlers read, and those handlers stop if a required path is
' empty. Both handlers share ProgressBar1 and Label18 for status, and read and write every file
' with Encoding.Default.
Imports System.Text
Imports System.Text.RegularExpressions


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the whole map and the whole base into memory, then writes the output one block at a
    ''' time by appending to it, and finally can rewrite the whole output in a street-name
    ''' synchronisation pass.
    ''' </summary>
    Private Sub Button52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button52.Click
        ' All three paths are required: TextBox39 holds the base, TextBox38 the indexed map and
        ' TextBox41 the output.
        If TextBox39.Text = "" Or TextBox38.Text = "" Or TextBox41.Text = "" Then
            MsgBox("Укажите пути к файлам!")
            Exit Sub
        End If
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = 100
        Dim b() As String
        Dim l, i As Integer
        Dim progr As Integer = 0
        progr = progr + 1
        ProgressBar1.Value = progr
        Dim dataobr1 As DateTime = DateTime.Now
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        'считываем mp
        Label18.Refresh()
        Label18.Text = "Считываем mp файл..."
        Dim fsentire As String
        ' Encoding.Default is the system ANSI code page, and every read and write here uses it, so
        ' text goes back out in the code page it was read in.
        fsentire = My.Computer.FileSystem.ReadAllText(TextBox38.Text, System.Text.Encoding.Default)
        ' The run stops before touching the output unless the map contains at least one index
        ' comment.
        If fsentire.IndexOf(";ID-block=") = -1 Then
            MsgBox("Указанный файл карты не проиндексирован!")
            Me.Cursor = Cursors.Default
            ProgressBar1.Value = 0
            Label18.Refresh()
            Label18.Text = " "
            Exit Sub
        End If

        'разбиваем на блоки
        b = Split(fsentire, "[END]")
        ' Each piece of b has lost its [END] marker, and the marker is appended again whenever the
        ' piece is written; the whole-map string is released once it has been split.
        fsentire = ""

        progr = progr + 1
        ProgressBar1.Value = progr
        Application.DoEvents()
        Label18.Refresh()
        Label18.Text = "Считываем csv базу..."
        'считываем базу
        Dim fsentire1, db(), fields() As String

        fsentire1 = My.Computer.FileSystem.ReadAllText(TextBox39.Text, System.Text.Encoding.Default)
        Dim csvHeader As String = "id;typ;city;label;address;coordinates;block" & vbNewLine
        ' Removes the header line only when it matches this exact text with its newline; a header
        ' spelled differently stays in the data, and CInt on its "id" field then throws.
        fsentire1 = Replace(fsentire1, csvHeader, "")
        db = Split(fsentire1, vbNewLine)


        Dim records As New System.Collections.Hashtable
        ' The loop stops at Length - 2, so the empty element after the final newline is skipped; a
        ' base without a trailing newline loses its last row.
        For l = 0 To db.Length - 2
            fields = Split(db(l), ";")
            ' Only columns 0, 2, 3 and 4 (id, city, label, address) are used, and the typ,
            ' coordinates and block columns are ignored. A row with fewer than five fields throws.
            Dim entry As New hash(CInt(fields(0)), fields(2), fields(3), fields(4))
            ' Hashtable.Add throws on a duplicate key, so each id may appear only once in the
            ' base.
            records.Add(entry.ID, entry)
        Next
        progr = progr + 1
        ProgressBar1.Value = progr
        ' The maximum is the current count plus one step per piece plus a margin, so the later
        ' steps stay in range. Example: with progr 3 and 1000 pieces, Maximum is 1013, the loop
        ' reaches 1002, and the sync and finish steps add at most two more.
        ProgressBar1.Maximum = progr + b.Length + 10

        If My.Computer.FileSystem.FileExists(TextBox41.Text) Then
            ' The existing output must go first because every block is appended to it. With
            ' AllDialogs the shell may ask the user to confirm sending the file to the recycle
            ' bin.
            My.Computer.FileSystem.DeleteFile(TextBox41.Text, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)
        End If
        Application.DoEvents()
        Label18.Refresh()
        Label18.Text = "Заливаем информацию..."
        Application.DoEvents()
        Label62.Refresh()
        ' The piece count minus one equals the number of [END] markers in the map.
        Label62.Text = "Найдено блоков " & b.Length - 1

        Dim blockText As String
        ' A newline-terminated list of "old^new" StreetDesc changes, kept without repeats and
        ' replayed over the whole output by the sync pass.
        Dim streetPairs As String = ""
        Dim proc As Integer = 1
        ' Every piece except the one after the last [END] is written; that trailing piece is not
        ' copied to the output.
        For l = 0 To b.Length - 2
            progr = progr + 1
            ProgressBar1.Value = progr
            ' The marker must occur after the first character of the piece; pieces without it are
            ' copied unchanged.
            If b(l).IndexOf(";ID-block=") > 0 Then
                Dim blockId As Integer
                Dim columnText As String
                ' The trailing [^\r\n] needs one more non-newline character, so \d* gives back one
                ' digit and the match still ends on the last digit. For ";ID-block=123" followed
                ' by CRLF the match is ";ID-block=123" and blockId is 123.
                blockId = CInt(Replace(Regex.Match(b(l), ";ID-block=(\d*)[^\r\n]").ToString, ";ID-block=", ""))
                ' Hashtable.Item returns Nothing for a missing key; record is used only inside the
                ' ContainsKey branch.
                Dim record As hash = records.Item(blockId)
                ' Blocks whose id is not in the base are copied unchanged, so a partial base
                ' changes only its own ids.
                If records.ContainsKey(blockId) Then
                    blockText = b(l)
                    'ЕСЛИ LABEL СОДЕРЖИТ НОМЕР БЛОКА
                    columnText = record.Label
                    ' A label that is exactly "id" followed by digits is a reference to another
                    ' record. The borrowed label is used as is, one level only, and it is empty if
                    ' that record is not in the base.
                    If Regex.Match(columnText, "^id(\d+)$").ToString <> "" Then
                        Dim refId As Integer
                        refId = CInt(Replace(columnText, "id", ""))
                        If records.ContainsKey(refId) Then
                            Dim refRecord As hash = records.Item(refId)
                            columnText = refRecord.Label
                        Else
                            columnText = ""
                        End If
                    End If
                    ' An existing Label line is overwritten even with an empty value, which clears
                    ' it. The pattern needs at least one character after "Label=", so a line that
                    ' is already empty is not matched. Regex.Replace rewrites every match in the
                    ' block.
                    If b(l).IndexOf(vbNewLine & "Label=") > 0 Then
                        blockText = Regex.Replace(blockText, vbNewLine & "Label=(.*)[^\r\n]", vbNewLine & "Label=" & columnText)
                    Else
                        ' Without a Label line, one is added only when there is text to write. It
                        ' goes after the Type line's last character, so "Type=X\r\n" becomes
                        ' "Type=X\r\nLabel=...\r\n".
                        If columnText <> "" Then
                            blockText = Regex.Replace(blockText, "(?<typ>Type=(.*)[^\r\n])", "${typ}" & vbNewLine & "Label=" & columnText)
                        End If
                    End If
                    Dim addressText As String
                    addressText = record.Adres
                    'ЕСЛИ АДРЕС СОДЕРЖИИТ НОМЕР БЛОКА
                    If Regex.Match(addressText, "^id(\d+)$").ToString <> "" Then
                        Dim refId As Integer
                        refId = CInt(Replace(addressText, "id", ""))
                        If records.ContainsKey(refId) Then
                            Dim refRecord As hash = records.Item(refId)
                            addressText = refRecord.Adres
                        Else
                            addressText = ""
                        End If
                    End If
                    ' This tests blockText rather than b(l), so a Label line inserted just above
                    ' already counts for the insertion choices below.
                    If blockText.IndexOf(vbNewLine & "StreetDesc=") > 0 Then
                        Dim oldStreet As String
                        ' Reads the current street value. An empty address from the base still
                        ' differs from it, and it leaves "StreetDesc=" with no value.
                        oldStreet = Replace(Regex.Match(blockText, vbNewLine & "StreetDesc=(.*)[^\r\n]").ToString, vbNewLine & "StreetDesc=", "")
                        If oldStreet <> addressText Then
                            blockText = Regex.Replace(blockText, vbNewLine & "StreetDesc=(.*)[^\r\n]", vbNewLine & "StreetDesc=" & addressText)
                            ' Prefixing a newline makes the search match whole entries only. With
                            ' streetPairs "XA^B\r\n", the pair "A^B" is not found and is added; a
                            ' second "A^B" is found and skipped.
                            If ((vbNewLine & streetPairs).IndexOf(vbNewLine & oldStreet & "^" & addressText & vbNewLine) = -1) Then
                                streetPairs = streetPairs & oldStreet & "^" & addressText & vbNewLine
                            End If

                        End If
                    Else
                        ' Without a StreetDesc line, the address is added after the first of
                        ' DirIndicator, Label or Type that the block has. If the block has none of
                        ' them, the address is dropped.
                        If addressText <> "" Then
                            If blockText.IndexOf(vbNewLine & "DirIndicator=") > 0 Then
                                blockText = Regex.Replace(blockText, "(?<addr>DirIndicator=(.*)[^\r\n])", "${addr}" & vbNewLine & "StreetDesc=" & addressText)
                            Else
                                If blockText.IndexOf(vbNewLine & "Label=") > 0 Then
                                    blockText = Regex.Replace(blockText, "(?<addr>Label=(.*)[^\r\n])", "${addr}" & vbNewLine & "StreetDesc=" & addressText)
                                Else
                                    If blockText.IndexOf(vbNewLine & "Type=") > 0 Then
                                        blockText = Regex.Replace(blockText, "(?<addr>Type=(.*)[^\r\n])", "${addr}" & vbNewLine & "StreetDesc=" & addressText)
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' The city column is written as the CityIdx value as it stands. It replaces an
                    ' existing line, or, when non-empty, is added after StreetDesc, Label or Type
                    ' in that order. Because StreetDesc may have just been inserted, CityIdx
                    ' usually ends up directly below it.
                    columnText = record.City
                    If blockText.IndexOf(vbNewLine & "CityIdx=") > 0 Then
                        blockText = Regex.Replace(blockText, vbNewLine & "CityIdx=(.*)[^\r\n]", vbNewLine & "CityIdx=" & columnText)
                    Else
                        If columnText <> "" Then
                            If blockText.IndexOf(vbNewLine & "StreetDesc=") > 0 Then
                                blockText = Regex.Replace(blockText, "(?<sit>StreetDesc=(.*)[^\r\n])", "${sit}" & vbNewLine & "CityIdx=" & columnText)
                            Else
                                If blockText.IndexOf(vbNewLine & "Label=") > 0 Then
                                    blockText = Regex.Replace(blockText, "(?<sit>Label=(.*)[^\r\n])", "${sit}" & vbNewLine & "CityIdx=" & columnText)
                                Else
                                    If blockText.IndexOf(vbNewLine & "Type=") > 0 Then
                                        blockText = Regex.Replace(blockText, "(?<sit>Type=(.*)[^\r\n])", "${sit}" & vbNewLine & "CityIdx=" & columnText)
                                    End If
                                End If
                            End If


                        End If
                    End If
                    ' Stripping the index comments means this output can't be merged again,
                    ' because the check at the start needs ";ID-block=".
                    If CheckBox29.Checked = True Then
                        blockText = Regex.Replace(blockText, ";ID-block=(\d*)" & vbNewLine, "")
                    End If
                    ' WriteAllText in append mode opens and closes the output once for each block.
                    My.Computer.FileSystem.WriteAllText(TextBox41.Text, blockText & "[END]", True, System.Text.Encoding.Default)
                Else
                    My.Computer.FileSystem.WriteAllText(TextBox41.Text, b(l) & "[END]", True, System.Text.Encoding.Default)
                End If
            Else
                My.Computer.FileSystem.WriteAllText(TextBox41.Text, b(l) & "[END]", True, System.Text.Encoding.Default)
            End If
            proc = proc + 1
            Application.DoEvents()
            Label61.Refresh()
            Label61.Text = "Обработано блоков " & l + 1
        Next
        ' The sync pass applies each recorded rename to the whole output. Blocks outside the base,
        ' and blocks that were never indexed, then get the new name whenever their StreetDesc line
        ' equals the old one exactly, from one CRLF to the next.
        If CheckBox28.Checked Then
            Application.DoEvents()
            Label18.Refresh()
            Label18.Text = "Синхронизируем блоки..."
            Dim strsb As New StringBuilder
            Dim outputText As String

            outputText = My.Computer.FileSystem.ReadAllText(TextBox41.Text, System.Text.Encoding.Default)
            strsb.Append(outputText)
            outputText = ""

            Dim pairs() As String
            pairs = Split(streetPairs, vbNewLine)
            ' Split always returns at least one element, so this test always passes. With no pairs
            ' the loop does nothing and the file is rewritten unchanged.
            If pairs.Length > 0 Then
                Application.DoEvents()
                Label62.Refresh()
                Label62.Text = "Найдено различий " & pairs.Length - 1
                ' Pairs run in the order they were recorded, so chains resolve through. With "A^B"
                ' then "B^C", an A line becomes B and then C.
                For i = 0 To pairs.Length - 2
                    Dim pair As String()
                    pair = Split(pairs(i), "^")

                    Dim staruNameSit As String = pair(0)
                    Dim novoeNameSit As String = pair(1)
                    ' StringBuilder.Replace changes every occurrence in the buffer at once.
                    strsb.Replace(vbNewLine & "StreetDesc=" & staruNameSit & vbNewLine, vbNewLine & "StreetDesc=" & novoeNameSit & vbNewLine)
                    Application.DoEvents()
                    Label61.Refresh()
                    Label61.Text = "Синхронизировано различий " & i + 1
                Next
                ' Overwrites the output with the synchronised text (append is False).
                My.Computer.FileSystem.WriteAllText(TextBox41.Text, strsb.ToString, False, System.Text.Encoding.Default)
            End If
            progr = progr + 1
            ProgressBar1.Value = progr
        End If
        Me.Cursor = Cursors.Default
        Application.DoEvents()
        Label18.Text = "Работа завершена!"
        Label18.Refresh()
        Dim dataobr2 As DateTime = DateTime.Now
        progr = progr + 1
        ProgressBar1.Value = progr

        ' proc starts at 1 and grows once per piece, so proc - 1 equals b.Length - 1. The start
        ' and end times are passed to rengtime for the message.
        MsgBox("        Завершено " & vbNewLine & "Обработано блоков " & proc - 1 & vbNewLine & "Время обработки " & rengtime(dataobr1, dataobr2))
        ProgressBar1.Value = 0
        Label18.Text = " "
        Label18.Refresh()
        Label62.Text = " "
        Label61.Text = " "
    End Sub

    Private Sub Button57_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button57.Click
        SaveFileDialog1.Filter = "MP files (*.mp)|*.mp|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        SaveFileDialog1.ShowDialog()
        ' Replace changes every ".mp" in the chosen path, not just the extension, e.g.
        ' "C:\maps\town.mp" becomes "C:\maps\town_ADRinOK.mp". A path without ".mp" is kept as
        ' chosen.
        TextBox41.Text = Replace(SaveFileDialog1.FileName, ".mp", "_ADRinOK.mp")
    End Sub

    Private Sub Button49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button49.Click
        ' Only shows the help text for the base-export tool; nothing is processed.
        MsgBox("                                                        Утилита Адрес1 " & vbNewLine & vbNewLine & _
               "Утилита просматривает файл карты на наличие адресной информации StreetDesc " & vbNewLine & _
               "и названий Label, создает базу данных в виде текстового файла с разделителем ; " & vbNewLine & _
               "в файле .csv. Для того чтобы залить данную базу обратно в карту, блоки в карте " & vbNewLine & _
               "индексируются комментариями. Базу легко можно редактировать при помощи Excel." & vbNewLine & _
               "Данная утилита очень полезна при редактировании, переводе, " & vbNewLine & _
               "исправлении ошибок, согласовании большого количества адресных данных и названий. " & vbNewLine & _
               "Базу можно заливать в файл по частям разрезав на части но обязательно" & vbNewLine & _
               "предыдущие части должны присутствовать в последующих." & vbNewLine & _
               "При помощи базы можно переименовывать, назначать, добавлять, изменять всю информацию " & vbNewLine & _
               "в StreetDesc и Label а также прописывать принадлежность к населенному пункту в CityIdx." & vbNewLine & _
               "Блоки в которых не присутствуют StreetDesc и Label в базу не попадают, но индексируются." & vbNewLine & _
               "Как открывать базу в Excel:" & vbNewLine & _
               "1. Запускаем Excel и создаем новый документ" & vbNewLine & _
               "2. Данные\Импорт внешних данных\Импортировать данные" & vbNewLine & _
               "3. Выбираем сохраненный файл csv" & vbNewLine & _
               "4. В окне отмечаем - С разделителями и выбираем кодировку 1251 Кириллица(Windows), Далее " & vbNewLine & _
               "5. В этом окне выбираем пункт Точка с запятой, Далее" & vbNewLine & _
               "6. Здесь колонкам Label и Address назначаем текстовый формат, Готово" & vbNewLine & _
               "7. Жмете ОК" & vbNewLine & _
               "Вы получили данные для редактирования." & vbNewLine & _
               "Первая строка - описание колонок" & vbNewLine & _
               "Колонки нельзя менять местами и менять структуру, но можно сортировать " & vbNewLine & _
               "Колонки id, city, label, address используются для обратной заливки в карту" & vbNewLine & _
               "Колонки typ, block служат для информативности из какого блока информация" & vbNewLine & _
               "!ВНИМАНИЕ! Не открывайте файл по двойному клику или с помощью Открыть в Excel," & vbNewLine & _
               "из-за переопределения форматов Excel искажает данные!" & vbNewLine & _
               "Сохраняем в файл при помощи команды Сохранить как CSV(разделители - запятые)" & vbNewLine & _
               "он проставит разделитель ;." & vbNewLine & _
               "Примерное время обработки файла 11мб - 5 мин")
    End Sub

    Private Sub Button54_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button54.Click
        ' Only shows the help text for the merge tool run by Button52.
        MsgBox("                                Утилита Адрес2 " & vbNewLine & vbNewLine & _
               "Утилита заливает сохраненную базу данных утилитой (Адрес1) " & vbNewLine & _
               "обратно в проиндексированный файл карты." & vbNewLine & _
               "Для заливки базы необходим проиндексированный файл карты." & vbNewLine & _
               "!ВНИМАНИЕ! Не рекомендуется заливать базу в несоответствующий " & vbNewLine & _
               "ей индексный файл карты, либо если были" & vbNewLine & _
               "случайно изменены индексы блоков!" & vbNewLine & _
               "Не проиндексированные блоки карты утилитой не изменяются." & vbNewLine & _
               "Если у вас появилось большое количество блоков после индексации, " & vbNewLine & _
               "индексацию рекомендуется повторить" & vbNewLine & _
               "с помощью утилиты (Адрес1), база адресов при этом изменится." & vbNewLine & _
               "Примерное время обработки файла 11мб - 10 мин")
    End Sub

    ''' <summary>
    ''' Turning fix mode on enables the output path and checks both fix options. Turning it off
    ''' clears and disables them, so Button60 runs in log-only mode.
    ''' </summary>
    Private Sub CheckBox22_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox22.CheckedChanged
        If CheckBox22.Checked = False Then
            TextBox44.Enabled = False
            Button59.Enabled = False
            CheckBox23.Checked = False
            CheckBox23.Enabled = False
            CheckBox24.Checked = False
            CheckBox24.Enabled = False
        Else
            TextBox44.Enabled = True
            Button59.Enabled = True
            CheckBox23.Checked = True
            CheckBox23.Enabled = True
            CheckBox24.Checked = True
            CheckBox24.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Splits the map into a header and [END]-separated blocks and checks POI blocks with the
    ''' listed Type codes. Blocks with a CityIdx line or without City=Y go to two log sections. In
    ''' fix mode a copy of the map is written with the chosen corrections.
    ''' </summary>
    Private Sub Button60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button60.Click
        If TextBox42.Text = "" Or TextBox43.Text = "" Then
            MsgBox("Укажите пути к файлам!")
            Exit Sub
        End If
        ' Fix mode needs an output path and at least one of the two corrections.
        If CheckBox22.Checked = True And TextBox44.Text = "" Then
            MsgBox("Укажите путь сохранения mp файла!")
            Exit Sub
        End If
        If CheckBox22.Checked = True And CheckBox23.Checked = False And CheckBox24.Checked = False Then
            MsgBox("Укажите параметры для исправления!")
            Exit Sub
        End If
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = 100
        Dim a() As String
        Dim l, ik, n As Integer
        Dim progr As Integer = 0
        progr = progr + 1
        ProgressBar1.Value = progr
        Dim dataobr1 As DateTime = DateTime.Now
        Me.Cursor = Cursors.WaitCursor
        Label18.Text = "Считываем файл..."
        Label18.Refresh()
        Dim readfile As String
        Dim header As String
        Dim countproblemCityIdx As Integer
        Dim countproblemno_city As Integer
        Dim cityIdxLog, bezcity As StringBuilder
        readfile = My.Computer.FileSystem.ReadAllText(TextBox43.Text, System.Text.Encoding.Default)
        progr = progr + 1
        ProgressBar1.Value = progr
        header = ""
        ik = 0
        n = 0
        countproblemCityIdx = 0
        countproblemno_city = 0

        Application.DoEvents()
        Label18.Refresh()
        Label18.Text = "Создаем заголовок..."
        ' The header is the text before the last blank line that precedes the first [POI].
        ' Example: with [POI] at 500 and the last "\r\n\r\n" before it at 480, the header is
        ' characters 0 to 479 and the blocks start at 480. The map must contain a [POI] with a
        ' blank line somewhere before it, or LastIndexOf or Substring throws.
        ik = readfile.IndexOf("[POI]", 0)
        n = readfile.LastIndexOf(vbNewLine & vbNewLine, ik)
        header = readfile.Substring(0, n)

        Application.DoEvents()
        Label18.Refresh()
        Label18.Text = "Обрабатываем блоки..."
        ' As in the merge tool, the pieces lose their [END] markers, and the markers are added
        ' back when the pieces are written.
        a = Split(readfile.Substring(n, readfile.Length - n), "[END]")
        progr = progr + 1
        ProgressBar1.Value = progr

        Dim k1 As Integer
        countproblemCityIdx = 0
        countproblemno_city = 0
        k1 = 0
        cityIdxLog = New StringBuilder
        bezcity = New StringBuilder

        ' In VB a string compared with Nothing is treated as compared with "", so this is the same
        ' test as the one in the loop.
        If CheckBox22.Checked = True And TextBox44.Text <> Nothing Then
            Application.DoEvents()
            Label18.Refresh()
            Label18.Text = "Сохраняем карту..."

            ' The header overwrites any existing file, and each block is appended after it.
            My.Computer.FileSystem.WriteAllText(TextBox44.Text, header, False, System.Text.Encoding.Default)
        End If

        progr = progr + 1
        ProgressBar1.Value = progr
        ' The same margin scheme as in the merge tool keeps the per-block steps below Maximum.
        ProgressBar1.Maximum = progr + a.Length + 10
        Dim ii As Integer = 0
        For l = 0 To a.Length - 2
            progr = progr + 1
            ProgressBar1.Value = progr

            Dim block As String
            Dim cityType As String
            ' Every double CRLF is removed, which drops the leading blank line and any blank lines
            ' inside the block. The write below puts back one CRLF before each block and one after
            ' its [END].
            block = a(l).Replace(vbNewLine & vbNewLine, "")
            If block.IndexOf("[POI]") <> -1 Then
                ' The CRLF in each alternative ends the value exactly, so 0x100 can't match the
                ' start of 0x1000 or 0x1100. The hex digits must be lower case as written, so
                ' "Type=0xA00" does not match.
                cityType = Regex.Match(block, "Type=0x100\r\n|Type=0x200\r\n|Type=0x300\r\n|Type=0x400\r\n|Type=0x500\r\n|Type=0x600\r\n|Type=0x700\r\n|Type=0x800\r\n|Type=0x900\r\n|Type=0xa00\r\n|Type=0xb00\r\n|Type=0xc00\r\n|Type=0xd00\r\n|Type=0xe00\r\n|Type=0xf00\r\n|Type=0x1000\r\n|Type=0x1100\r\n").ToString
                If cityType <> "" Then
                    ' The block is logged before any change. With CheckBox23, every "CityIdx="
                    ' line that holds only digits is removed.
                    If block.IndexOf("CityIdx=") <> -1 Then
                        cityIdxLog.Append(block & vbNewLine)
                        If CheckBox22.Checked = True And CheckBox23.Checked = True Then
                            block = Regex.Replace(block, "CityIdx=\d*" & vbNewLine, "")
                        End If
                        countproblemCityIdx = countproblemCityIdx + 1
                    End If
                    ' This check sees the block after the CityIdx removal, so with both fixes on,
                    ' this log section gets the stripped version.
                    If block.IndexOf("City=Y") = -1 Then
                        bezcity.Append(block & vbNewLine)
                        If CheckBox22.Checked = True And CheckBox24.Checked = True Then
                            ' Puts City=Y on its own line after the Type line. The pattern needs a
                            ' CRLF before "Type=", which "[POI]\r\n" provides once the blank lines
                            ' are gone.
                            block = Regex.Replace(block, vbNewLine & "(?<idx>Type=.*)" & vbNewLine, vbNewLine & "${idx}" & vbNewLine & "City=Y" & vbNewLine)
                        End If
                        countproblemno_city = countproblemno_city + 1
                    End If
                    ' k1 counts every matched block, whether or not it needed a fix.
                    k1 = k1 + 1
                End If
            End If
            ' Blocks that don't match, including non-POI sections, are still copied so the output
            ' map stays complete.
            If CheckBox22.Checked = True And TextBox44.Text <> "" Then
                My.Computer.FileSystem.WriteAllText(TextBox44.Text, vbNewLine & block & "[END]" & vbNewLine, True, System.Text.Encoding.Default)
            End If

        Next
        Dim logHead1 As String
        Dim logHead2 As String
        logHead1 = "Лог-файл утилиты mpUlilities вкладки Города" & vbNewLine & _
        "Обработан файл " & TextBox43.Text & vbNewLine & "Дата обработки " & DateTime.Now & vbNewLine & _
        vbNewLine & "Найдено POI городов " & k1 & vbNewLine & vbNewLine & _
        "------------------------------------------------------------------------------------------------" & vbNewLine & "Найдено " & countproblemCityIdx & " проблемных POI с параметром CityIdx=" & vbNewLine & vbNewLine
        logHead2 = "------------------------------------------------------------------------------------------------" & vbNewLine & "Найдено не проиндексированных блоков POI " & countproblemno_city & _
        " без параметра City=Y" & vbNewLine & vbNewLine

        Application.DoEvents()
        Label18.Refresh()
        Label18.Text = "Сохраняем лог-файл..."
        ' The log is overwritten with both sections in a fixed order: CityIdx blocks first, then
        ' blocks without City=Y.
        My.Computer.FileSystem.WriteAllText(TextBox42.Text, logHead1 & cityIdxLog.ToString & logHead2 & bezcity.ToString, False, System.Text.Encoding.Default)
        progr = progr + 1
        ProgressBar1.Value = progr
        Me.Cursor = Cursors.Default
        Application.DoEvents()
        Label18.Text = "Работа завершена!"
        Label18.Refresh()
        Dim dataobr2 As DateTime = DateTime.Now
        progr = progr + 1
        ProgressBar1.Value = progr
        MsgBox("        Завершено " & vbNewLine & "Обработано POI городов " & k1 & vbNewLine & "Найдено проблемных POI " & countproblemCityIdx & vbNewLine & _
               "Найдено непроиндексированных POI " & countproblemno_city & vbNewLine & "Время обработки " & rengtime(dataobr1, dataobr2))
        ProgressBar1.Value = 0
        Label18.Text = " "
        Label18.Refresh()
    End Sub

    Private Sub Button58_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button58.Click
        ' Only shows the help text for the city POI tool.
        MsgBox("                                Утилита Город " & vbNewLine & vbNewLine & _
               "Данная утилита - ищет в файле mp POI населенных пунктов" & vbNewLine & _
               "и анализирует их на правильность индексирования для " & vbNewLine & _
               "конвертации с помощью cGPSmapper." & vbNewLine & _
               "Уcтраняет ошибку:" & vbNewLine & _
               "Each city which is planned to be use as a search criteria" & vbNewLine & _
               "Must have a corresponding RGN20 element (geographic location)" & vbNewLine & vbNewLine & _
               "А также индексирует POI населенных пунктов для поиска в навигаторах." & vbNewLine & _
               "Может работать как в автоматическом режиме исправления " & vbNewLine & _
               "так и в режиме логирования для последующего ручного исправления." & vbNewLine & vbNewLine & _
               "Примерное время обработки файла 11мб - 10 мин")
    End Sub

    Private Sub Button62_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button62.Click
        OpenFileDialog1.Filter = "MP files (*.mp)|*.mp|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        OpenFileDialog1.ShowDialog()
        TextBox43.Text = OpenFileDialog1.FileName
        ' The log path defaults to the map path with _CityLog.txt in place of its extension.
        TextBox42.Text = System.IO.Path.ChangeExtension(OpenFileDialog1.FileName, Nothing) & "_CityLog.txt"
    End Sub

    Private Sub Button61_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button61.Click
        SaveFileDialog1.Filter = "TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        SaveFileDialog1.ShowDialog()
        ' The log path is taken exactly as chosen.
        TextBox42.Text = SaveFileDialog1.FileName
    End Sub

    Private Sub Button59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button59.Click
        SaveFileDialog1.Filter = "MP files (*.mp)|*.mp|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        SaveFileDialog1.ShowDialog()
        ' Every ".mp" in the path is replaced, as in the merge tool's output picker.
        TextBox44.Text = Replace(SaveFileDialog1.FileName, ".mp", "_City.mp")
    End Sub

    ''' <summary>
    ''' Enables the second output path and its picker only while CheckBox25 is checked.
    ''' </summary>
    Private Sub CheckBox25_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox25.CheckedChanged
        If CheckBox25.Checked = False Then
            TextBox45.Enabled = False
            Button64.Enabled = False
        Else
            TextBox45.Enabled = True
            Button64.Enabled = True
        End If
    End Sub

    Private Sub Button64_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button64.Click
        SaveFileDialog1.Filter = "MP files (*.mp)|*.mp|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        SaveFileDialog1.ShowDialog()
        ' Every ".mp" in the chosen path is replaced by "_DELNOD.mp".
        TextBox45.Text = Replace(SaveFileDialog1.FileName, ".mp", "_DELNOD.mp")
    End Sub

    Private Sub Button66_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button66.Click
        SaveFileDialog1.Filter = "TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        SaveFileDialog1.ShowDialog()
        ' This text path is taken exactly as chosen.
        TextBox46.Text = SaveFileDialog1.FileName
    End Sub

    Private Sub Button67_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button67.Click
        OpenFileDialog1.Filter = "MP files (*.mp)|*.mp|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        OpenFileDialog1.ShowDialog()
        TextBox47.Text = OpenFileDialog1.FileName
        ' The text path defaults to the map path without its extension, e.g. "C:\m\a.mp" gives
        ' "C:\m\a_DELNOD.txt".
        TextBox46.Text = System.IO.Path.ChangeExtension(OpenFileDialog1.FileName, Nothing) & "_DELNOD.txt"
    End Sub

End Class
