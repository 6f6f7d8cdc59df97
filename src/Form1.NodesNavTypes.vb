' Two map tools for text map files split into sections ending in "[END]". Button65 finds route
' nodes in polyline blocks that no other line shares, drops them, logs them, and can write the
' rewritten map. Button69 checks which type codes listed in navityp.dat occur in the map and logs
' them grouped by section. The remaining handlers show help, pick the log path and switch controls
' on or off. Both tools report through ProgressBar1 and Label18 and pass their start and end times
' to rengtime for the closing message.
Imports System.Text
Imports System.Text.RegularExpressions

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Button65_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button65.Click
        ' Both input paths are needed: the map to read (TextBox47) and the log to write
        ' (TextBox46).
        If TextBox47.Text = "" Or TextBox46.Text = "" Then
            MsgBox("Укажите пути к файлам!")
            Exit Sub
        End If
        ' CheckBox25 turns on writing the rewritten map, so only then is an output path
        ' (TextBox45) needed.
        If CheckBox25.Checked = True And TextBox45.Text = "" Then
            MsgBox("Укажите путь сохранения mp файла!")
            Exit Sub
        End If
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        ' A temporary maximum, replaced once the block count is known.
        ProgressBar1.Maximum = 100

        Dim pr As Integer = 0
        pr += 1
        ProgressBar1.Value = pr

        Dim startTime, endTime As DateTime

        startTime = DateTime.Now
        Me.Cursor = Cursors.WaitCursor
        Label18.Text = "Считываем файл..."
        Label18.Refresh()

        Dim mapText As String
        ' Encoding.Default is used both here and for every write, so the output keeps the input's
        ' code page.
        mapText = My.Computer.FileSystem.ReadAllText(TextBox47.Text, System.Text.Encoding.Default)

        pr += 1
        ProgressBar1.Value = pr

        Dim removedCount As Integer = 0
        Dim nodeCount As Integer = 0

        Dim removedLog As New System.Text.StringBuilder

        Dim header As String = ""
        Dim firstPolyline As Integer = 0
        Dim headerEnd As Integer = 0

        Application.DoEvents()
        Label18.Refresh()
        Label18.Text = "Создаем заголовок..."
        ' The header is all text before the blank line that precedes the first [POLYLINE]. The
        ' file must contain one, or the slice below fails.
        firstPolyline = mapText.IndexOf("[POLYLINE]", 0)
        headerEnd = mapText.LastIndexOf(vbCrLf + vbCrLf, firstPolyline)
        header = mapText.Substring(0, headerEnd)

        Application.DoEvents()
        Label18.Refresh()
        Label18.Text = "Создаем массив блоков..."
        Dim blocks() As String
        ' The text after the last "[END]" becomes one extra piece. That is why the loop stops at
        ' Length-2 and the count shows Length-1: three closed blocks give four pieces.
        blocks = Split(mapText.Substring(headerEnd, mapText.Length - headerEnd), "[END]")

        pr += 1
        ProgressBar1.Value = pr


        Application.DoEvents()
        Label18.Refresh()
        Label18.Text = "Обрабатываем блоки..."
        If CheckBox25.Checked = True Then
            ' The header is written with overwrite, and every later block is appended to it.
            My.Computer.FileSystem.WriteAllText(TextBox45.Text, header + vbCrLf, False, System.Text.Encoding.Default)
        End If
        ' This leaves room for one step per block plus the final steps, so Value never passes
        ' Maximum.
        ProgressBar1.Maximum = pr + blocks.Length + 10
        Application.DoEvents()
        Label75.Refresh()
        Label75.Text = "Найдено блоков " + CStr(blocks.Length - 1)

        Dim blockIndex As Integer = 0

        For blockIndex = 0 To blocks.Length - 2
            pr += 1
            ProgressBar1.Value = pr

            Dim block As String = ""
            ' Each piece starts with the blank line that followed the previous "[END]". Removing
            ' doubled CRLFs drops it along with any blank lines inside the block.
            block = blocks(blockIndex).Replace(vbCrLf + vbCrLf, "")
            ' Only polyline blocks that contain a line starting "Nod" are rebuilt. All other
            ' blocks are written back unchanged apart from blank-line removal.
            If block.IndexOf("[POLYLINE]") <> -1 And block.IndexOf(vbCrLf + "Nod") <> -1 Then

                Dim points As String()
                ' The first Data line is split on ")". For example, "Data0=(1,2),(3,4),(5,6)"
                ' gives four pieces, so points.Length-2 is 2, the index of the last point.
                points = Split(System.Text.RegularExpressions.Regex.Match(block, "Data\d*=.*[^\r\n]").ToString(), ")")
                Dim lines() As String
                lines = Split(block, vbCrLf)
                Dim keptLines As String = ""
                Dim lineIndex As Integer = 0
                For lineIndex = 0 To lines.Length - 1
                    If Regex.IsMatch(lines(lineIndex), "^Nod\d*=") Then
                        Dim nodeParts() As String
                        ' For "Nod1=2,345,0" the fields are "2", "345" and "0". VB converts them
                        ' to numbers implicitly in the test below, so a non-numeric field throws.
                        nodeParts = Split(lines(lineIndex), "=")
                        Dim nodeFields() As String
                        nodeFields = Split(nodeParts(1), ",")
                        nodeCount += 1
                        ' Only nodes on interior points with a third field of 0 are candidates.
                        ' With the three-point example, only index 1 passes, because 0 fails and 2
                        ' is not below 2. All other Nod lines are kept.
                        If nodeFields(0) <> 0 And nodeFields(2) = 0 And nodeFields(0) < points.Length - 2 Then
                            ' This matches every Nod line in the whole map whose second field is
                            ' the same id, including the current line. A line is only counted if
                            ' it ends in CRLF.
                            Dim nodeRegex As New Regex("Nod(\d*)=(\d*)," + Trim(nodeFields(1)) + ",\d*" + vbCrLf)
                            ' The whole map is rescanned once per candidate node, so run time
                            ' grows with nodes times file size.
                            Dim nodeMatches As MatchCollection = nodeRegex.Matches(mapText)
                            ' More than one match means another line uses the same id, so the node
                            ' is shared and kept.
                            If nodeMatches.Count > 1 Then
                                keptLines = keptLines + lines(lineIndex) + vbCrLf
                            Else
                                ' With CheckBox26 an unshared node is always removed. Without it,
                                ' the node survives if the header contains a "Nod=<id>" line.
                                If CheckBox26.Checked = True Then
                                    removedCount += 1
                                    removedLog.Append(lines(lineIndex) + vbCrLf)
                                ElseIf header.IndexOf("Nod=" + Trim(nodeFields(1)) + vbCrLf) = -1 Then
                                    removedCount += 1
                                    removedLog.Append(lines(lineIndex) + vbCrLf)
                                Else
                                    keptLines = keptLines + lines(lineIndex) + vbCrLf
                                End If
                            End If
                        Else
                            keptLines = keptLines + lines(lineIndex) + vbCrLf
                        End If
                    Else
                        keptLines = keptLines + lines(lineIndex) + vbCrLf
                    End If
                Next
                ' Joining kept lines can leave blank lines, which are removed. A trailing CRLF
                ' puts "[END]" on its own line.
                block = keptLines.Replace(vbCrLf + vbCrLf, "") + vbCrLf
            End If
            If CheckBox25.Checked = True Then
                ' Each block is appended with its "[END]" and a blank line, recreating the
                ' separator that Split removed.
                My.Computer.FileSystem.WriteAllText(TextBox45.Text, block + "[END]" + vbCrLf + vbCrLf, True, System.Text.Encoding.Default)
            End If
            Application.DoEvents()
            Label74.Refresh()
            Label74.Text = "Обработано блоков " + CStr(blockIndex + 1)

        Next


        Dim logHead As String
        ' nodeCount covers every Nod line read in rebuilt blocks, while removedCount covers only
        ' those dropped.
        logHead = "Лог-файл утилиты mpUlilities вкладки Узлы" + vbCrLf + "Обработан файл " + TextBox47.Text + vbCrLf + "Дата обработки " + CStr(DateTime.Now) + vbCrLf + vbCrLf + "Обработано узлов " + CStr(nodeCount) + vbCrLf + vbCrLf + "------------------------------------------------------------------------------------------------" + vbCrLf + "Найдено " + CStr(removedCount) + " пустых узлов" + vbCrLf
        Application.DoEvents()
        Label18.Refresh()
        Label18.Text = "Сохраняем лог-файл..."
        ' The log is always written, even when no map is saved, so it can list removable nodes
        ' without changing anything.
        My.Computer.FileSystem.WriteAllText(TextBox46.Text, logHead + removedLog.ToString(), False, System.Text.Encoding.Default)
        pr += 1
        ProgressBar1.Value = pr

        Me.Cursor = Cursors.Default
        Application.DoEvents()
        Label18.Text = "Работа завершена!"
        Label18.Refresh()
        endTime = DateTime.Now

        pr += 1
        ProgressBar1.Value = pr
        MsgBox("        Завершено " + vbCrLf + "Обработано узлов " + CStr(nodeCount) + vbCrLf + "Удалено узлов " + CStr(removedCount) + vbCrLf + "Время обработки " & rengtime(startTime, endTime))
        ProgressBar1.Value = 0
        Label18.Text = " "
        Label18.Refresh()
        Label74.Text = ""
        Label75.Text = ""

    End Sub


    Private Sub Button63_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button63.Click
        MsgBox("                                Утилита Узлы " + vbCrLf + vbCrLf + "Данная утилита - ищет в файле mp в линиях карты" + vbCrLf + "изолированные роутовые узлы и удаляет их." + vbCrLf + "Примерное время обработки файла 11мб - 10 мин")
    End Sub


    ''' <summary>
    ''' Label72 is shown only while CheckBox26 (unconditional removal) is checked.
    ''' </summary>
    Private Sub CheckBox26_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox26.CheckedChanged
        If CheckBox26.Checked = False Then
            Label72.Visible = False
        Else
            Label72.Visible = True
        End If
    End Sub


    Private Sub Button68_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button68.Click
        SaveFileDialog1.Filter = "TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        SaveFileDialog1.ShowDialog()
        TextBox48.Text = SaveFileDialog1.FileName
    End Sub

    ''' <summary>
    ''' The log path box, its browse button and the type-check button are usable only while
    ''' CheckBox27 is checked.
    ''' </summary>
    Private Sub CheckBox27_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox27.CheckedChanged
        If CheckBox27.Checked = False Then
            TextBox48.Enabled = False
            Button68.Enabled = False
            Button69.Enabled = False
        Else
            TextBox48.Enabled = True
            Button68.Enabled = True
            Button69.Enabled = True
        End If
    End Sub

    Private Sub Button69_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button69.Click
        If CheckBox27.Checked = True And TextBox48.Text = "" Then
            MsgBox("Укажите путь к лог файлу!")
            Exit Sub
        End If
        If TextBox8.Text = "" Then
            MsgBox("Укажите путь к файлу карты!")
            Exit Sub
        End If
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        ' Six increments follow, so the bar ends one step short of this maximum.
        ProgressBar1.Maximum = 7

        Dim pr As Integer = 0
        pr += 1
        ProgressBar1.Value = pr
        Dim startTime, endTime As DateTime
        startTime = DateTime.Now
        Me.Cursor = Cursors.WaitCursor
        Label18.Text = "Считываем файл..."
        Label18.Refresh()
        Dim mapText As String
        mapText = My.Computer.FileSystem.ReadAllText(TextBox8.Text, System.Text.Encoding.Default)
        pr += 1
        ProgressBar1.Value = pr
        Application.DoEvents()
        Label18.Text = "Считываем файл типов..."
        Label18.Refresh()
        Dim typeLines() As String
        ' The type list is read from the program folder and split into lines on CRLF.
        typeLines = Split(My.Computer.FileSystem.ReadAllText(Application.StartupPath + "\navityp.dat", System.Text.Encoding.Default), vbCrLf)
        pr += 1
        ProgressBar1.Value = pr
        Dim typeCount As Integer = 0
        Dim sb As New System.Text.StringBuilder
        Dim section As String = ""
        Application.DoEvents()
        Label18.Text = "Ищем типы блоков..."
        Label18.Refresh()
        Dim lineIndex As Integer = 0
        For lineIndex = 0 To typeLines.Length - 1

            ' Lines that begin with ";" are skipped, while a ";" later in a line is kept as the
            ' separator.
            If typeLines(lineIndex).IndexOf(";") <> 0 Then
                ' A section line sets the section used for the searches that follow and is copied
                ' to the log, so found types are grouped under their section.
                If Trim(typeLines(lineIndex)) = "[POI]" Then
                    section = "[POI]"
                    sb.Append(section + vbCrLf)
                ElseIf Trim(typeLines(lineIndex)) = "[POLYLINE]" Then
                    section = "[POLYLINE]"
                    sb.Append(section + vbCrLf)

                ElseIf Trim(typeLines(lineIndex)) = "[POLYGON]" Then
                    section = "[POLYGON]"
                    sb.Append(section + vbCrLf)

                ElseIf Trim(typeLines(lineIndex)) <> "" Then
                    Dim entry() As String
                    ' An entry "code;text" splits into the code and its description. An entry
                    ' without ";" has no second field, and the append below throws.
                    entry = Split(Trim(typeLines(lineIndex)), ";")
                    Dim typePos As Integer = 0
                    ' The type only counts when its Type line directly follows the section header.
                    ' Because of the "> 0" test, a match at the very start of the map is ignored.
                    typePos = mapText.IndexOf(section + vbCrLf + "Type=" + Trim(entry(0)) + vbCrLf)
                    If typePos > 0 Then
                        ' Each listed type is logged and counted at most once, however many
                        ' objects in the map use it.
                        sb.Append(entry(0) + " ;" + entry(1) + vbCrLf)
                        typeCount += 1
                    End If
                End If
            End If
        Next
        pr += 1
        ProgressBar1.Value = pr

        Dim logHead As String
        logHead = "Лог-файл утилиты mpUlilities вкладки Типы" + vbCrLf + "Обработан файл " + TextBox8.Text + vbCrLf + "Дата обработки " + CStr(DateTime.Now) + vbCrLf + "Найдено не поддерживаемых типов " + CStr(typeCount) + vbCrLf + "Все POI и Линии MapEdit заменяет на наиболее подходящие." + vbCrLf + "Не меняет он только некоторые Полигоны." + vbCrLf + "Список поиска объектов по типам находится в файле navityp.dat." + vbCrLf + "Вы можете открыть его в текстовом редакторе и изменить список поиска." + vbCrLf + vbCrLf
        Application.DoEvents()
        Label18.Refresh()
        Label18.Text = "Сохраняем лог-файл..."
        ' Unlike the node tool, this log is written even when CheckBox27 is off, using whatever
        ' TextBox48 holds.
        My.Computer.FileSystem.WriteAllText(TextBox48.Text, logHead + sb.ToString(), False, System.Text.Encoding.Default)
        pr += 1
        ProgressBar1.Value = pr

        Me.Cursor = Cursors.Default
        Application.DoEvents()
        Label18.Text = "Работа завершена!"
        Label18.Refresh()
        endTime = DateTime.Now
        pr += 1
        ProgressBar1.Value = pr
        MsgBox("        Завершено " + vbCrLf + "Найдено типов " + CStr(typeCount) + vbCrLf + "Время обработки " & rengtime(startTime, endTime))
        ProgressBar1.Value = 0
        Label18.Text = " "
        Label18.Refresh()

    End Sub
End Class
