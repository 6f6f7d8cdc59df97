Option Explicit On
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Math
Imports System.Collections
Imports Microsoft.VisualBasic


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Button52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button52.Click
        If TextBox39.Text = "" Or TextBox38.Text = "" Or TextBox41.Text = "" Then
            MsgBox("Укажите пути к файлам!")
            Exit Sub
        End If
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = 100
        Dim b() As String
        Dim l, i, m As Integer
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
        fsentire = My.Computer.FileSystem.ReadAllText(TextBox38.Text, System.Text.Encoding.Default)
        If fsentire.IndexOf(";ID-block=") = -1 Then
            MsgBox("Указанный файл карты не проиндексирован!")
            Me.Cursor = Cursors.Default
            ProgressBar1.Value = 0
            Label18.Refresh()
            Label18.Text = " "
            Exit Sub
        End If
        'ИД-адресов в заголовок
        Dim ID_ALLBLOKS As String
        ID_ALLBLOKS = Regex.Match(fsentire, ";ID_ALLBLOKS=(.*)[^\r\n]").ToString

        'разбиваем на блоки
        b = Split(fsentire, "[END]")
        ' This drops the full text so it is not kept alongside the blocks.
        fsentire = ""

        progr = progr + 1
        ProgressBar1.Value = progr
        Application.DoEvents()
        Label18.Refresh()
        Label18.Text = "Считываем csv базу..."
        'считываем базу
        Dim fsentire1, db(), hashstreet() As String

        fsentire1 = My.Computer.FileSystem.ReadAllText(TextBox39.Text, System.Text.Encoding.Default)
        Dim h123 As String = "id;typ;city;label;address;coordinates;block" & vbNewLine
        ' The header row is removed only when it matches this text exactly, line ending included;
        ' otherwise CInt fails on "id".
        fsentire1 = Replace(fsentire1, h123, "")
        db = Split(fsentire1, vbNewLine)


        Dim hashstreet1 As New System.Collections.Hashtable
        ' The file ends with a newline, so Split leaves an empty last element, hence Length - 2.
        ' For example, "1;..CRLF2;..CRLF" gives three elements. The last record is read only if a
        ' newline follows it. Columns 0, 2, 3 and 4 are id, city, label and address per the
        ' header. A repeated id makes Hashtable.Add throw, and a non-numeric one makes CInt throw.
        For l = 0 To db.Length - 2
            hashstreet = Split(db(l), ";")
            Dim obj1 As New hash(CInt(hashstreet(0)), hashstreet(2), hashstreet(3), hashstreet(4))
            hashstreet1.Add(obj1.ID, obj1)
        Next
        progr = progr + 1
        ProgressBar1.Value = progr
        ' This leaves room for one step per block plus the final steps; ProgressBar throws if
        ' Value goes above Maximum.
        ProgressBar1.Maximum = progr + b.Length + 10

        ' Blocks are appended one by one below, so an existing output must be removed first. With
        ' AllDialogs the user may be asked to confirm, and cancelling raises
        ' OperationCanceledException.
        If My.Computer.FileSystem.FileExists(TextBox41.Text) Then
            My.Computer.FileSystem.DeleteFile(TextBox41.Text, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)
        End If
        Application.DoEvents()
        Label18.Refresh()
        Label18.Text = "Заливаем информацию..."
        Application.DoEvents()
        Label62.Refresh()
        Label62.Text = "Найдено блоков " & b.Length - 1

        Dim sb As New StringBuilder
        Dim hashStrSb As String
        Dim l1 As Integer = 0
        Dim hashStrSb2 As String = ""
        Dim proc As Integer = 1
        ' Every element but the last was followed by [END] in the source, so appending [END]
        ' restores it. The text after the final [END] is not copied.
        For l = 0 To b.Length - 2
            progr = progr + 1
            ProgressBar1.Value = progr
            ' Blocks without an index comment, or with it at the very start of the piece, are
            ' copied unchanged.
            If b(l).IndexOf(";ID-block=") > 0 Then
                Dim IDcomment As Integer
                Dim tmpha3 As String
                ' The trailing [^\r\n] needs one more non-newline character, so \d* gives back one
                ' digit and the match still ends on the last digit. For ";ID-block=123" followed
                ' by CRLF the match is ";ID-block=123" and IDcomment is 123.
                IDcomment = CInt(Replace(Regex.Match(b(l), ";ID-block=(\d*)[^\r\n]").ToString, ";ID-block=", ""))
                ' Hashtable.Item returns Nothing for a missing key; hash2 is used only inside the
                ' ContainsKey branch.
                Dim hash2 As hash = hashstreet1.Item(IDcomment)
                If hashstreet1.ContainsKey(IDcomment) Then
                    hashStrSb = b(l).ToString
                    'ЕСЛИ LABEL СОДЕРЖИТ НОМЕР БЛОКА
                    tmpha3 = hash2.Label
                    ' A label that is exactly "id" followed by digits is a reference to another
                    ' record. The borrowed label is used as is, one level only, and it is empty if
                    ' that record is not in the base.
                    If Regex.Match(tmpha3, "^id(\d+)$").ToString <> "" Then
                        Dim tmpha4 As Integer
                        tmpha4 = CInt(Replace(tmpha3, "id", ""))
                        If hashstreet1.ContainsKey(tmpha4) Then
                            Dim hash3 As hash = hashstreet1.Item(tmpha4)
                            tmpha3 = hash3.Label
                        Else
                            tmpha3 = ""
                        End If
                    End If
                    If b(l).IndexOf(vbNewLine & "Label=") > 0 Then
                        ' (.*)[^\r\n] stops before the CR, so only the value is replaced and the
                        ' line end stays. A Label line with an empty value does not match and is
                        ' left as it is.
                        hashStrSb = Regex.Replace(hashStrSb, vbNewLine & "Label=(.*)[^\r\n]", vbNewLine & "Label=" & tmpha3)
                    Else
                        If tmpha3 <> "" Then
                            ' When there is no Label line, one is inserted after the Type line,
                            ' and only for a non-empty label.
                            hashStrSb = Regex.Replace(hashStrSb, "(?<typ>Type=(.*)[^\r\n])", "${typ}" & vbNewLine & "Label=" & tmpha3)
                        End If
                    End If
                    Dim tmpha2 As String
                    tmpha2 = hash2.Adres
                    'ЕСЛИ АДРЕС СОДЕРЖИИТ НОМЕР БЛОКА
                    If Regex.Match(tmpha2, "^id(\d+)$").ToString <> "" Then
                        Dim tmpha4 As Integer
                        tmpha4 = CInt(Replace(tmpha2, "id", ""))
                        If hashstreet1.ContainsKey(tmpha4) Then
                            Dim hash3 As hash = hashstreet1.Item(tmpha4)
                            tmpha2 = hash3.Adres
                        Else
                            tmpha2 = ""
                        End If
                    End If
                    If hashStrSb.IndexOf(vbNewLine & "StreetDesc=") > 0 Then
                        Dim tmpha6 As String
                        tmpha6 = Replace(Regex.Match(hashStrSb, vbNewLine & "StreetDesc=(.*)[^\r\n]").ToString, vbNewLine & "StreetDesc=", "")
                        If tmpha6 <> tmpha2 Then
                            hashStrSb = Regex.Replace(hashStrSb, vbNewLine & "StreetDesc=(.*)[^\r\n]", vbNewLine & "StreetDesc=" & tmpha2)
                            ' Each distinct old^new pair is recorded once, one per line, for the
                            ' synchronisation pass. Street names must not contain ^, which
                            ' separates them there.
                            If ((vbNewLine & hashStrSb2).IndexOf(vbNewLine & tmpha6 & "^" & tmpha2 & vbNewLine) = -1) Then
                                hashStrSb2 = hashStrSb2 & tmpha6 & "^" & tmpha2 & vbNewLine
                            End If

                            m = m + 1
                        End If
                    Else
                        If tmpha2 <> "" Then
                            ' StreetDesc is inserted after DirIndicator, else after Label, else
                            ' after Type. If none of them is present, nothing is added.
                            If hashStrSb.IndexOf(vbNewLine & "DirIndicator=") > 0 Then
                                hashStrSb = Regex.Replace(hashStrSb, "(?<addr>DirIndicator=(.*)[^\r\n])", "${addr}" & vbNewLine & "StreetDesc=" & tmpha2)
                            Else
                                If hashStrSb.IndexOf(vbNewLine & "Label=") > 0 Then
                                    hashStrSb = Regex.Replace(hashStrSb, "(?<addr>Label=(.*)[^\r\n])", "${addr}" & vbNewLine & "StreetDesc=" & tmpha2)
                                Else
                                    If hashStrSb.IndexOf(vbNewLine & "Type=") > 0 Then
                                        hashStrSb = Regex.Replace(hashStrSb, "(?<addr>Type=(.*)[^\r\n])", "${addr}" & vbNewLine & "StreetDesc=" & tmpha2)
                                    End If
                                End If
                            End If
                        End If
                    End If
                    tmpha3 = hash2.City
                    ' An existing CityIdx is overwritten with the city column even when that
                    ' column is empty. A new line is added only for a non-empty value, after
                    ' StreetDesc, Label or Type.
                    If hashStrSb.IndexOf(vbNewLine & "CityIdx=") > 0 Then
                        hashStrSb = Regex.Replace(hashStrSb, vbNewLine & "CityIdx=(.*)[^\r\n]", vbNewLine & "CityIdx=" & tmpha3)
                    Else
                        If tmpha3 <> "" Then
                            If hashStrSb.IndexOf(vbNewLine & "StreetDesc=") > 0 Then
                                hashStrSb = Regex.Replace(hashStrSb, "(?<sit>StreetDesc=(.*)[^\r\n])", "${sit}" & vbNewLine & "CityIdx=" & tmpha3)
                            Else
                                If hashStrSb.IndexOf(vbNewLine & "Label=") > 0 Then
                                    hashStrSb = Regex.Replace(hashStrSb, "(?<sit>Label=(.*)[^\r\n])", "${sit}" & vbNewLine & "CityIdx=" & tmpha3)
                                Else
                                    If hashStrSb.IndexOf(vbNewLine & "Type=") > 0 Then
                                        hashStrSb = Regex.Replace(hashStrSb, "(?<sit>Type=(.*)[^\r\n])", "${sit}" & vbNewLine & "CityIdx=" & tmpha3)
                                    End If
                                End If
                            End If


                        End If
                    End If
                    ' An output without index comments is rejected by the index check at the start
                    ' of this routine.
                    If CheckBox29.Checked = True Then
                        hashStrSb = Regex.Replace(hashStrSb, ";ID-block=(\d*)" & vbNewLine, "")
                    End If
                    ' Each block is appended directly to the output file, so the result is built
                    ' on disk.
                    My.Computer.FileSystem.WriteAllText(TextBox41.Text, hashStrSb & "[END]", True, System.Text.Encoding.Default)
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
        If CheckBox28.Checked Then
            Application.DoEvents()
            Label18.Refresh()
            Label18.Text = "Синхронизируем блоки..."
            Dim strsb As New StringBuilder
            Dim stdegreade As String

            ' The sync reads back the finished output, so it also covers blocks written unchanged.
            stdegreade = My.Computer.FileSystem.ReadAllText(TextBox41.Text, System.Text.Encoding.Default)
            strsb.Append(stdegreade)
            stdegreade = ""

            Dim hash3() As String
            hash3 = Split(hashStrSb2.ToString, vbNewLine)
            ' Split of an empty string still gives one element, so this is always true. With no
            ' pairs the loop is empty and the file is rewritten as read. The shown count is Length
            ' - 1 because the last piece is empty.
            If hash3.Length > 0 Then
                Application.DoEvents()
                Label62.Refresh()
                Label62.Text = "Найдено различий " & hash3.Length - 1
                For i = 0 To hash3.Length - 2
                    Dim xx As String()
                    xx = Split(hash3(i), "^")

                    Dim staruNameSit As Object = xx(0)
                    Dim novoeNameSit As Object = xx(1)
                    ' Pairs are applied in recorded order to the whole file, including blocks
                    ' absent from the base. Only a full StreetDesc line matches, so the pairs A^B
                    ' then B^C turn A into C.
                    strsb.Replace("" & vbNewLine & "StreetDesc=" & staruNameSit & vbNewLine, "" & vbNewLine & "StreetDesc=" & novoeNameSit & vbNewLine)
                    Application.DoEvents()
                    Label61.Refresh()
                    Label61.Text = "Синхронизировано различий " & i + 1
                Next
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

        ' proc starts at 1, so proc - 1 is the number of blocks handled.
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
        ' Replace changes every ".mp" in the path, not just the extension. A cancelled dialog
        ' leaves the box empty, which the run check rejects.
        TextBox41.Text = Replace(SaveFileDialog1.FileName, ".mp", "_ADRinOK.mp")
    End Sub

    Private Sub Button49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button49.Click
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
    ''' Turning fixing on selects both fixes, and turning it off clears them, so the run only writes
    ''' the log.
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

    Private Sub Button60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button60.Click
        If TextBox42.Text = "" Or TextBox43.Text = "" Then
            MsgBox("Укажите пути к файлам!")
            Exit Sub
        End If
        ' A fixed copy needs its own path and at least one chosen fix.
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
        Dim logtext As String
        Dim countproblemCityIdx As Integer
        Dim countproblemno_city As Integer
        Dim citylol, bezcity As StringBuilder
        readfile = My.Computer.FileSystem.ReadAllText(TextBox43.Text, System.Text.Encoding.Default)
        progr = progr + 1
        ProgressBar1.Value = progr
        logtext = ""
        ik = 0
        n = 0
        countproblemCityIdx = 0
        countproblemno_city = 0

        Application.DoEvents()
        Label18.Refresh()
        Label18.Text = "Создаем заголовок..."
        ' The header is everything before the blank line that precedes the first [POI]. The file
        ' must have a [POI] with a blank line before it; otherwise IndexOf or LastIndexOf returns
        ' -1 and the next call throws.
        ik = readfile.IndexOf("[POI]", 0)
        n = readfile.LastIndexOf(vbNewLine & vbNewLine, ik)
        logtext = readfile.Substring(0, n)

        Application.DoEvents()
        Label18.Refresh()
        Label18.Text = "Обрабатываем блоки..."
        ' Blocks start from that blank line, so the header is not among them.
        a = Split(readfile.Substring(n, readfile.Length - n), "[END]")
        progr = progr + 1
        ProgressBar1.Value = progr

        Dim k1 As Integer
        countproblemCityIdx = 0
        countproblemno_city = 0
        k1 = 0
        citylol = New StringBuilder
        bezcity = New StringBuilder

        If CheckBox22.Checked = True And TextBox44.Text <> Nothing Then
            Application.DoEvents()
            Label18.Refresh()
            Label18.Text = "Сохраняем карту..."

            ' The header is written with overwrite first, and the blocks are appended after it.
            My.Computer.FileSystem.WriteAllText(TextBox44.Text, logtext.ToString, False, System.Text.Encoding.Default)
        End If

        progr = progr + 1
        ProgressBar1.Value = progr
        ProgressBar1.Maximum = progr + a.Length + 10
        Dim ii As Integer = 0
        For l = 0 To a.Length - 2
            progr = progr + 1
            ProgressBar1.Value = progr

            Dim hashInkart_httype As String
            Dim hashvyhodnoy As String
            Dim hasharezya3 As String = ""
            Dim hasharezya4 As String = ""
            ' Blank lines are dropped so each block is written with exactly the separators added
            ' below.
            hashInkart_httype = a(l).Replace(vbNewLine & vbNewLine, "")
            If hashInkart_httype.IndexOf("[POI]") <> -1 Then
                ' Only these Type codes, in lowercase hex and followed directly by CRLF, count as
                ' settlement POIs. Type=0x1000 is not taken for Type=0x100 because the CRLF must
                ' follow.
                hashvyhodnoy = Regex.Match(hashInkart_httype, "Type=0x100\r\n|Type=0x200\r\n|Type=0x300\r\n|Type=0x400\r\n|Type=0x500\r\n|Type=0x600\r\n|Type=0x700\r\n|Type=0x800\r\n|Type=0x900\r\n|Type=0xa00\r\n|Type=0xb00\r\n|Type=0xc00\r\n|Type=0xd00\r\n|Type=0xe00\r\n|Type=0xf00\r\n|Type=0x1000\r\n|Type=0x1100\r\n").ToString
                If hashvyhodnoy <> "" Then
                    If hashInkart_httype.IndexOf("CityIdx=") <> -1 Then
                        ' The log keeps the block as found, before any fix.
                        citylol.Append(hashInkart_httype & vbNewLine)
                        If CheckBox22.Checked = True And CheckBox23.Checked = True Then
                            hasharezya3 = Regex.Replace(hashInkart_httype, "CityIdx=\d*" & vbNewLine, "")
                            ' Replacing the whole string with the result amounts to assigning it.
                            hashInkart_httype = hashInkart_httype.Replace(hashInkart_httype, hasharezya3)
                        End If
                        countproblemCityIdx = countproblemCityIdx + 1
                    End If
                    ' This is tested after the CityIdx fix. City=Y goes right after the Type line,
                    ' and the pattern needs a line break before Type, so Type must not be the
                    ' first line.
                    If hashInkart_httype.IndexOf("City=Y") = -1 Then
                        bezcity.Append(hashInkart_httype & vbNewLine)
                        If CheckBox22.Checked = True And CheckBox24.Checked = True Then
                            hasharezya4 = Regex.Replace(hashInkart_httype, vbNewLine & "(?<idx>Type=.*)" & vbNewLine, vbNewLine & "${idx}" & vbNewLine & "City=Y" & vbNewLine)

                            hashInkart_httype = hashInkart_httype.Replace(hashInkart_httype, hasharezya4)
                        End If
                        countproblemno_city = countproblemno_city + 1
                    End If
                    k1 = k1 + 1
                End If
            End If
            If CheckBox22.Checked = True And TextBox44.Text <> "" Then
                ' Every block, settlement or not, is copied. The text after the last [END] is not.
                My.Computer.FileSystem.WriteAllText(TextBox44.Text, vbNewLine & hashInkart_httype & "[END]" & vbNewLine, True, System.Text.Encoding.Default)
            End If

        Next
        Dim hashotchet1 As String
        Dim hashotchet2 As String
        hashotchet1 = "Лог-файл утилиты mpUlilities вкладки Города" & vbNewLine & _
        "Обработан файл " & TextBox43.Text & vbNewLine & "Дата обработки " & DateTime.Now & vbNewLine & _
        vbNewLine & "Найдено POI городов " & k1 & vbNewLine & vbNewLine & _
        "------------------------------------------------------------------------------------------------" & vbNewLine & "Найдено " & countproblemCityIdx & " проблемных POI с параметром CityIdx=" & vbNewLine & vbNewLine
        hashotchet2 = "------------------------------------------------------------------------------------------------" & vbNewLine & "Найдено не проиндексированных блоков POI " & countproblemno_city & _
        " без параметра City=Y" & vbNewLine & vbNewLine

        Application.DoEvents()
        Label18.Refresh()
        Label18.Text = "Сохраняем лог-файл..."
        ' The log is overwritten on each run. It lists the CityIdx blocks, then those without
        ' City=Y, and a block can appear in both.
        My.Computer.FileSystem.WriteAllText(TextBox42.Text, hashotchet1 & citylol.ToString & hashotchet2 & bezcity.ToString, False, System.Text.Encoding.Default)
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
        TextBox42.Text = SaveFileDialog1.FileName
    End Sub

    Private Sub Button59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button59.Click
        SaveFileDialog1.Filter = "MP files (*.mp)|*.mp|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        SaveFileDialog1.ShowDialog()
        TextBox44.Text = Replace(SaveFileDialog1.FileName, ".mp", "_City.mp")
    End Sub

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
        TextBox45.Text = Replace(SaveFileDialog1.FileName, ".mp", "_DELNOD.mp")
    End Sub

    Private Sub Button66_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button66.Click
        SaveFileDialog1.Filter = "TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        SaveFileDialog1.ShowDialog()
        TextBox46.Text = SaveFileDialog1.FileName
    End Sub

    Private Sub Button67_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button67.Click
        OpenFileDialog1.Filter = "MP files (*.mp)|*.mp|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        OpenFileDialog1.ShowDialog()
        TextBox47.Text = OpenFileDialog1.FileName
        TextBox46.Text = System.IO.Path.ChangeExtension(OpenFileDialog1.FileName, Nothing) & "_DELNOD.txt"
    End Sub

End Class
