' Runs two tools on the text of an .mp map. The lines tool logs each [POLYLINE]...[END] block that
' has a Data line with more sections than a limit, and it can also rewrite that block's Type line.
' The ID tool renumbers node IDs and road IDs into a consecutive range that starts from a value
' the user enters. The small handlers only fill path boxes or enable and disable controls.
' Button37_Click and Button42_Click read the whole map into a string with Encoding.Default, change
' it in memory, and write it back with the same encoding. When both renumberings run, the road
' pass reads the node pass's output, which is first renamed to a temporary file so the road result
' can be appended under the same output path.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks the map the lines tool reads and derives a log path next to it.
    ''' </summary>
    Private Sub Button39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button39.Click
        OpenFileDialog1.Filter = "MP files (*.mp)|*.mp|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        OpenFileDialog1.ShowDialog()
        TextBox27.Text = OpenFileDialog1.FileName
        ' The log is named after the map without its extension, so it never is the map itself.
        TextBox26.Text = System.IO.Path.ChangeExtension(OpenFileDialog1.FileName, Nothing) & "_LogLINE.txt"
    End Sub

    ''' <summary>
    ''' Lets the user choose a different log path, replacing the one derived when the map was
    ''' picked.
    ''' </summary>
    Private Sub Button38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button38.Click
        SaveFileDialog1.Filter = "TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        SaveFileDialog1.ShowDialog()
        TextBox26.Text = SaveFileDialog1.FileName
    End Sub

    ''' <summary>
    ''' Chooses where the lines tool writes the map with its changed types.
    ''' </summary>
    Private Sub Button36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button36.Click
        SaveFileDialog1.Filter = "MP files (*.mp)|*.mp|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        SaveFileDialog1.ShowDialog()
        ' Every exact lowercase ".mp" in the chosen path gets "_LINE" inserted, so map.mp becomes
        ' map_LINE.mp. A path without ".mp" is kept as chosen.
        TextBox25.Text = Replace(SaveFileDialog1.FileName, ".mp", "_LINE.mp")
    End Sub

    ''' <summary>
    ''' The output path, the new type value and the output browse button only matter when types are
    ''' rewritten, so their enabled state follows the checkbox.
    ''' </summary>
    Private Sub CheckBox13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox13.CheckedChanged
        If Me.CheckBox13.Checked = False Then
            Me.TextBox25.Enabled = False
            Me.TextBox24.Enabled = False
            Me.Button36.Enabled = False
        Else
            Me.TextBox25.Enabled = True
            Me.TextBox24.Enabled = True
            Me.Button36.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Lines tool run: checks the paths, scans every [POLYLINE]...[END] block and logs each block
    ''' with a Data line over the section limit in TextBox28. When CheckBox13 is ticked it also
    ''' rewrites the Type line of each logged block in the in-memory map. At the end it writes the
    ''' map, only when rewriting, and always writes the log.
    ''' </summary>
    Private Sub Button37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button37.Click
        Dim DateTime1 As Date
        Dim DateTime2 As Date

        ' The input and log paths are always needed; the output path is needed only when types are
        ' rewritten.
        If Me.TextBox27.Text = "" Or Me.TextBox26.Text = "" Then
            MsgBox("Укажите пути к файлам!")
            Exit Sub
        End If
        If Me.CheckBox13.Checked = True And Me.TextBox25.Text = "" Then
            MsgBox("Укажите путь для сохранения файла!")
            Exit Sub
        End If
        ' kolvosec holds the piece count of the last split Data line. allchet counts the blocks
        ' that went over the limit and is shown in the log header and the final message.
        Dim kolvosec As Integer
        Dim allchet As Integer
        DateTime1 = DateTime.Now
        Me.Cursor = Cursors.WaitCursor
        Me.Label18.Text = "Считываем файл..."
        Me.Label18.Refresh()

        Dim blockStart As Integer
        Dim blockEnd As Integer
        Dim searchStart As Integer
        Dim buffstr As String
        Dim strtolog As String
        Dim strtolog2 As String
        Dim stroklin As String
        Dim blockLength As Integer
        Dim nodPos As Integer
        Dim typeEnd As Integer
        Dim commentLength As Integer
        Dim typePos As Integer
        Dim typeLine As String
        Dim commentLine As String

        strtolog2 = ""
        Me.ProgressBar1.Minimum = 0
        Me.ProgressBar1.Value = 0
        Me.ProgressBar1.Maximum = 10
        Me.ProgressBar1.Value = 1

        ' The whole file is read into one string. Writing later uses the same Encoding.Default, so
        ' text goes through the same code page both ways.
        buffstr = My.Computer.FileSystem.ReadAllText(Me.TextBox27.Text, System.Text.Encoding.Default)
        Me.ProgressBar1.Value = 2
        strtolog = ""
        ' Positions start at 1 because the searches use InStr, which is 1-based.
        searchStart = 1
        blockStart = 1
        blockEnd = 1
        stroklin = ""
        allchet = 0
        typePos = 1
        typeEnd = 1
        typeLine = ""
        blockLength = 0
        commentLength = 0
        commentLine = ""

        ' DoEvents lets pending window messages run, including the label repaint, before the long
        ' scan holds the UI thread.
        System.Windows.Forms.Application.DoEvents()
        Me.Label18.Refresh()
        Me.Label18.Text = "Ищем линии..."
        While blockStart > 0 And blockEnd > 0
            If blockEnd > 0 Then
                ' The [END] searched from blockStart is the first one after the block start. The loop
                ' stops once either marker is no longer found.
                blockStart = InStr(searchStart, buffstr, "[POLYLINE]")
            End If
            If blockStart > 0 Then
                blockEnd = InStr(blockStart, buffstr, "[END]")
            End If

            If blockStart > 0 And blockEnd > 0 Then
                nodPos = 1
                ' InStr positions are 1-based and Substring is 0-based, hence blockStart - 1. The + 5
                ' keeps the 5-character "[END]" in the block.
                stroklin = buffstr.Substring(blockStart - 1, blockEnd - blockStart + 5)

                ' nodPos is positive when the block has a line starting with "Nod". With
                ' CheckBox12 ticked, only such blocks are tested; otherwise every block is tested.
                nodPos = InStr(1, stroklin, vbCrLf & "Nod")
                If Me.CheckBox12.Checked = True Then
                    Dim str As String
                    Dim blockLines As String()
                    If nodPos > 0 Then
                        Dim points As String()

                        ' Splitting on CR alone leaves each later line starting with LF. That
                        ' affects neither the "Data" test nor the bracket count.
                        blockLines = stroklin.Split(vbCr)
                        str = ""
                        For Each str In blockLines
                            ' Any line containing "Data" is tested, so the Data0= and Data1= lines
                            ' of one block are each checked until one goes over the limit.
                            If InStr(1, str, "Data") > 0 Then
                                points = str.Split(")"c)
                                ' Splitting on ")" gives one piece per point plus an empty piece
                                ' after the last bracket, so pieces - 2 equals points - 1, which
                                ' is the number of sections. "Data0=(1,2),(3,4),(5,6)" gives 4
                                ' pieces and 2 sections, so a limit of 1 logs it and a limit of 2
                                ' does not.
                                kolvosec = points.Length
                                ' The limit is read again for every Data line. Text in TextBox28
                                ' that is not a number makes CLng throw, which ends the run.
                                If kolvosec - 2 > CLng(Trim(Me.TextBox28.Text)) Then
                                    ' The block is logged as it was found, before any type change
                                    ' below, and is followed by a blank line.
                                    strtolog = strtolog & stroklin & vbCrLf & vbCrLf
                                    blockLength = stroklin.Length

                                    If Me.CheckBox13.Checked = True Then
                                        ' The block is counted even when it turns out to have no
                                        ' Type line.
                                        allchet = allchet + 1
                                        ' Searching for CRLF followed by "Type=" matches only a
                                        ' line that starts with "Type=".
                                        typePos = InStr(1, stroklin, vbCrLf & "Type=")
                                        If typePos <= 0 Then
                                            ' Without a Type line, the block stays logged and
                                            ' counted but is left unchanged in the map.
                                            Exit For

                                        Else
                                            ' Starting at typePos + 3 skips the CRLF found at
                                            ' typePos itself.
                                            typeEnd = InStr(typePos + 3, stroklin, vbCrLf)
                                            ' typePos is the 1-based position of the CR before
                                            ' "Type=", so 0-based typePos + 1 is the "T", and the
                                            ' length stops before the next CR. In "[POLYLINE]"
                                            ' CRLF "Type=0x1" CRLF, typePos is 11, typeEnd is 21
                                            ' and typeLine is "Type=0x1".
                                            typeLine = stroklin.Substring(typePos + 1, typeEnd - typePos - 2)
                                            ' The ";old -> new" line records the change in front
                                            ' of the block and shifts every later position by
                                            ' commentLength.
                                            commentLine = ";" & typeLine & " -> " & Me.TextBox24.Text & vbCrLf
                                            commentLength = commentLine.Length
                                            stroklin = Replace(stroklin, typeLine, "Type=" & Me.TextBox24.Text)
                                            ' blockLength is the block length before the type was
                                            ' replaced, so exactly the old block is removed even
                                            ' when the new type text has a different length.
                                            buffstr = buffstr.Remove(blockStart - 1, blockLength)
                                            ' The comment line and the changed block go where the
                                            ' old block started, so the comment sits directly
                                            ' before [POLYLINE].
                                            buffstr = buffstr.Insert(blockStart - 1, commentLine & stroklin)

                                            ' Only one rewrite is made per block; the block's
                                            ' remaining Data lines are not examined.
                                            Exit For
                                        End If
                                    Else
                                        ' A block is logged and counted once, for its first Data
                                        ' line over the limit.
                                        allchet = allchet + 1
                                        Exit For
                                    End If
                                End If
                            End If
                        Next
                    End If
                Else
                    ' This branch runs the same test on every block, whether or not it has Nod
                    ' lines.
                    Dim str As String
                    Dim blockLines As String()
                    Dim points As String()
                    blockLines = stroklin.Split(vbCr)
                    str = ""
                    For Each str In blockLines
                        If InStr(1, str, "Data") > 0 Then
                            points = str.Split(")"c)
                            kolvosec = points.Length
                            If kolvosec - 2 > CLng(Trim(Me.TextBox28.Text)) Then
                                strtolog = strtolog & stroklin & vbCrLf & vbCrLf
                                blockLength = stroklin.Length

                                If Me.CheckBox13.Checked = True Then
                                    allchet = allchet + 1
                                    typePos = InStr(1, stroklin, vbCrLf & "Type=")
                                    If typePos <= 0 Then
                                        Exit For

                                    Else
                                        typeEnd = InStr(typePos + 3, stroklin, vbCrLf)
                                        typeLine = stroklin.Substring(typePos + 1, typeEnd - typePos - 2)
                                        commentLine = ";" & typeLine & " -> " & Me.TextBox24.Text & vbCrLf
                                        commentLength = commentLine.Length
                                        stroklin = Replace(stroklin, typeLine, "Type=" & Me.TextBox24.Text)
                                        buffstr = buffstr.Remove(blockStart - 1, blockLength)
                                        buffstr = buffstr.Insert(blockStart - 1, commentLine & stroklin)

                                        Exit For
                                    End If
                                Else
                                    allchet = allchet + 1
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                End If

            End If

            ' Adding commentLength steps past the comment line inserted in front of a changed block.
            ' Without it the search would land on the same [POLYLINE] again.
            searchStart = blockStart + 1 + commentLength
        End While
        searchStart = 1
        blockStart = 1
        blockEnd = 1
        Me.ProgressBar1.Value = 3
        ' The header is built after the scan so it can state the final count. It is written before
        ' the logged blocks.
        strtolog2 = "Лог-файл утилиты mpUlilities вкладки Линии" & vbCrLf & "Обработан файл " & Me.TextBox27.Text & vbCrLf & "Дата обработки " & System.DateTime.Now & vbCrLf & "Найдено " & allchet & " блоков линий более " & Me.TextBox28.Text & " секций." & vbCrLf & "Логирует найденные линии где присутствует количество секций между узлами" & vbCrLf & "более чем указано в настройках поиска." & vbCrLf & vbCrLf & vbCrLf
        Me.ProgressBar1.Value = 4
        If Me.CheckBox13.Checked = True Then
            System.Windows.Forms.Application.DoEvents()
            Me.Label18.Refresh()
            Me.Label18.Text = "Сохраняем карту..."
            ' The map is written only when types were rewritten, and it overwrites any existing
            ' file because append is False.
            My.Computer.FileSystem.WriteAllText(Me.TextBox25.Text, buffstr, False, System.Text.Encoding.Default)
            Me.ProgressBar1.Value = 5
        End If

        System.Windows.Forms.Application.DoEvents()
        Me.Label18.Refresh()
        Me.Label18.Text = "Сохраняем логфайл..."
        ' The log is always overwritten: the header comes first, then each logged block in file
        ' order.
        My.Computer.FileSystem.WriteAllText(Me.TextBox26.Text, strtolog2 & strtolog, False, System.Text.Encoding.Default)
        Me.ProgressBar1.Value = 6
        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()
        Me.Label18.Text = "Работа завершена!"
        Me.Label18.Refresh()
        DateTime2 = DateTime.Now
        Me.ProgressBar1.Value = 10
        ' rengtime receives the start and end times to produce the processing-time text.
        MsgBox("        Завершено " & vbCrLf & "Найдено " & allchet & " линий" & vbCrLf & "более " & Me.TextBox28.Text & " секций" & vbCrLf & "Время обработки " & rengtime(DateTime1, DateTime2))
        Me.ProgressBar1.Value = 0
        Me.Label18.Text = " "
        Me.Label18.Refresh()
    End Sub

    Private Sub Button35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button35.Click
        MsgBox("                        Утилита Линии " & vbCrLf & vbCrLf & "Данная утилита - ищет в файле mp" & vbCrLf & "линии, где количество секций между узлами" & vbCrLf & "более чем указано в поле секции.")
    End Sub

    ''' <summary>
    ''' CheckBox11 is unticked and locked while CheckBox5 is off, and is ticked and unlocked again
    ''' when CheckBox5 is turned on.
    ''' </summary>
    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        If Me.CheckBox5.Checked = False Then
            Me.CheckBox11.Checked = False
            Me.CheckBox11.Enabled = False
        Else
            Me.CheckBox11.Checked = True
            Me.CheckBox11.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Picks the map the ID tool reads.
    ''' </summary>
    Private Sub Button44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button44.Click
        OpenFileDialog1.Filter = "MP files (*.mp)|*.mp|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        OpenFileDialog1.ShowDialog()
        TextBox31.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub Button43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button43.Click
        SaveFileDialog1.Filter = "MP files (*.mp)|*.mp|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        SaveFileDialog1.ShowDialog()
        ' Uses the same ".mp" substitution as the lines tool, so map.mp becomes map_ID.mp.
        TextBox30.Text = Replace(SaveFileDialog1.FileName, ".mp", "_ID.mp")
    End Sub

    ''' <summary>
    ''' ID tool: CheckBox15 finds node IDs and CheckBox14 renumbers them; CheckBox16 finds road IDs
    ''' and CheckBox17 renumbers them. Each renumbering rewrites the map chunk by chunk and appends
    ''' every chunk to the output file.
    ''' </summary>
    Private Sub Button42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button42.Click
        Dim DateTime1 As DateTime
        Dim DateTime2 As DateTime
        Dim nodeIds As Generic.List(Of Integer)
        Dim roadIds As Generic.List(Of Integer)
        Dim sectionsDone As Integer
        Dim nodePassFile As String
        If Me.TextBox31.Text = "" Then
            MsgBox("Укажите путь к файлу mp!")
            Exit Sub
        End If
        ' Either renumbering writes to the TextBox30 path, so that path must be set.
        If Me.CheckBox14.Checked = True And Me.TextBox30.Text = "" Then
            MsgBox("Укажите путь к файлу mp!")
            Exit Sub
        End If
        If Me.CheckBox17.Checked = True And Me.TextBox30.Text = "" Then
            MsgBox("Укажите путь к файлу mp!")
            Exit Sub
        End If
        DateTime1 = DateTime.Now
        nodeIds = New Generic.List(Of Integer)
        Dim nodeInfo2 As String = ""
        Dim nodeInfo As String = ""
        roadIds = New Generic.List(Of Integer)
        Dim roadInfo2 As String = ""
        Dim roadInfo As String = ""
        Dim outputExists As Boolean
        sectionsDone = 0
        Me.ProgressBar1.Minimum = 0
        Me.ProgressBar1.Value = 0
        Me.ProgressBar1.Maximum = 12
        Me.ProgressBar1.Value = 1
        Dim idCount As Integer
        Dim mapText As String
        Dim nodeChunkSize As Integer
        Dim newNodeId As Integer
        Dim nodeChunks As Integer
        Dim nodeTextLength As Integer
        Dim nodeChunkTarget As Integer
        Dim nodeChunkStart As Integer
        Dim nodeChunk As Integer
        Dim nodeChunkEnd As Integer
        Dim nodeChunkText As String
        Dim oldNodeId As Integer
        Dim roadChunkText As String
        Dim roadChunkSize As Integer
        Dim roadChunkStart As Integer
        Dim roadTextLength As Integer
        Dim roadChunks As Integer
        Dim roadChunkTarget As Integer
        Dim roadChunkEnd As Integer
        Dim roadChunk As Integer
        Dim newRoadId As Integer
        Dim oldRoadId As Integer

        If Me.CheckBox15.Checked = True Then
            Me.Cursor = Cursors.WaitCursor
            Me.Label18.Text = "Считываем файл..."
            Me.Label18.Refresh()
            mapText = My.Computer.FileSystem.ReadAllText(Me.TextBox31.Text, System.Text.Encoding.Default)
            ' Chunks are appended to the output, so an existing output file is first sent to the
            ' recycle bin, with the shell dialogs shown, to keep its old content out of the
            ' result.
            outputExists = My.Computer.FileSystem.FileExists(Me.TextBox30.Text)
            If outputExists = True Then
                My.Computer.FileSystem.DeleteFile(Me.TextBox30.Text, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)
            End If
            Me.ProgressBar1.Value = 2
            System.Windows.Forms.Application.DoEvents()
            Me.Label18.Refresh()
            Me.Label18.Text = "Ищем узлы..."
            ' FindNodeIds returns the node IDs as a list. Sorting it gives the ascending order
            ' that the renumbering maps from and puts the largest ID last.
            nodeIds = FindNodeIds(mapText)
            Me.ProgressBar1.Value = 3
            System.Windows.Forms.Application.DoEvents()
            Me.Label18.Refresh()
            Me.Label18.Text = "Сортируем узлы..."
            nodeIds.Sort()
            idCount = 0
            Me.ProgressBar1.Value = 4
            idCount = nodeIds.Count
            System.Windows.Forms.Application.DoEvents()
            Me.Label43.Refresh()
            Me.Label43.Text = "Найдено узлов " & idCount
            ' An empty list reports 0 as the last number instead of reading position -1.
            Dim lastId As Integer = 0
            If idCount > 0 Then
                lastId = nodeIds(idCount - 1)
            End If
            nodeInfo = "Найдено " & idCount & " групп узлов" & vbCrLf & "Последний номер " & lastId & vbCrLf & vbCrLf
            If Me.CheckBox14.Checked = True Then
                System.Windows.Forms.Application.DoEvents()
                Me.Label18.Refresh()
                Me.Label18.Text = "Меняем номера узлов..."
                System.Windows.Forms.Application.DoEvents()
                Me.Label18.Refresh()
                Me.Label18.Text = "Меняем номера узлов..."

                nodeChunkText = ""
                ' The chunk size is converted implicitly from the text box, so text that is not a
                ' number throws here.
                nodeChunkSize = Me.TextBox36.Text
                nodeChunkStart = 0
                nodeTextLength = mapText.Length
                nodeChunks = 0
                ' The chunk count is the text length divided by the size, rounded up. For
                ' 2400/1000, rounding gives 2, which is below 2.4, so the count becomes 3. For
                ' 2600/1000, rounding gives 3, which stays. Math.Round rounds halves to even, so
                ' 2500/1000 gives 2 and the check below raises it to 3.
                If nodeChunkSize < nodeTextLength Then
                    nodeChunks = Math.Round(nodeTextLength / nodeChunkSize)
                Else
                    nodeChunks = 1
                End If
                If nodeChunks < (nodeTextLength / nodeChunkSize) Then
                    nodeChunks = nodeChunks + 1
                End If
                ' The target is the position from which the next line break ends a chunk, so a
                ' chunk always stops after a complete line.
                nodeChunkTarget = nodeChunkSize
                nodeChunkEnd = 0
                nodeChunk = 0
                For nodeChunk = 1 To nodeChunks
                    ' Near the end, the target is pulled back to length - 2, where a final CRLF
                    ' would start, so the last chunk reaches the end of the text.
                    If nodeChunkTarget >= nodeTextLength Or nodeTextLength - nodeChunkTarget = 1 Then
                        nodeChunkTarget = nodeTextLength - 2
                    End If

                    nodeChunkEnd = mapText.IndexOf(vbCrLf, nodeChunkTarget)
                    ' A map without a final line break ends its last chunk at its end.
                    If nodeChunkEnd < 0 Then nodeChunkEnd = nodeTextLength - 2
                    If nodeChunkEnd > 0 Then
                        ' The + 2 keeps the CRLF in this chunk; the next chunk starts just after
                        ' it.
                        nodeChunkText = mapText.Substring(nodeChunkStart, nodeChunkEnd - nodeChunkStart + 2)
                        ' Numbering restarts at the start value in every chunk and walks the full
                        ' sorted list. An old ID therefore gets the same new number in every chunk
                        ' where it appears.
                        newNodeId = Val(Me.TextBox29.Text)
                        ' OrElse keeps an empty box from being compared with 0, a string-to-number
                        ' conversion that would throw. An empty start or a start of 0 both become
                        ' 1.
                        If Me.TextBox29.Text = "" OrElse Me.TextBox29.Text = 0 Then
                            newNodeId = 1
                        End If
                        ' Deletes a "NodesN=..." line that sits directly before [END]. Like every
                        ' pattern here, it only matches when all of its text lies within one
                        ' chunk.
                        nodeChunkText = System.Text.RegularExpressions.Regex.Replace(nodeChunkText, "Nodes(\d*)=(\S*)" & vbCrLf & "\[END\]", "[END]")
                        For Each oldNodeId In nodeIds
                            System.Windows.Forms.Application.DoEvents()
                            Me.Label44.Refresh()
                            Me.Label44.Text = "Обработано узлов " & newNodeId & " в секции " & nodeChunk & " из " & nodeChunks
                            sectionsDone = nodeChunks
                            ' An ID that already equals its new number is left as it is, but the
                            ' counter still advances.
                            If oldNodeId <> newNodeId Then
                                ' Old IDs are replaced in ascending order, and the i-th smallest
                                ' becomes start + i. For example, 5, 9 and 12 from start 1 become
                                ' 1, 2 and 3. A new number is written with a "-" in front, so no
                                ' later old ID matches it and no value is rewritten twice; the
                                ' marks are removed after the loop.
                                nodeChunkText = System.Text.RegularExpressions.Regex.Replace(nodeChunkText, "(?<nodrn>Nod(\d*)=(\d*),)" & oldNodeId & "(?<nodkn>(,))", "${nodrn}-" & newNodeId & "${nodkn}")
                                ' This second form matches a line that holds just "Nod=" and the
                                ' ID.
                                nodeChunkText = System.Text.RegularExpressions.Regex.Replace(nodeChunkText, "(?<nodrs>Nod=)" & oldNodeId & vbCrLf, "${nodrs}-" & newNodeId & vbCrLf)

                                ' A TraffPoints line carries three IDs separated by commas, and
                                ' these three patterns match the first, second and third. The
                                ' optional "-" in the earlier fields lets a field match after
                                ' another field on the same line has already been marked.
                                nodeChunkText = System.Text.RegularExpressions.Regex.Replace(nodeChunkText, "(?<trafsn1>TraffPoints=)" & oldNodeId & "(?<trafsk1>(,))", "${trafsn1}-" & newNodeId & "${trafsk1}")
                                nodeChunkText = System.Text.RegularExpressions.Regex.Replace(nodeChunkText, "(?<trafsn2>TraffPoints=(-?\d*),)" & oldNodeId & "(?<trafsk2>(,))", "${trafsn2}-" & newNodeId & "${trafsk2}")
                                nodeChunkText = System.Text.RegularExpressions.Regex.Replace(nodeChunkText, "(?<trafsn3>TraffPoints=(-?\d*),(-?\d*),)" & oldNodeId & vbCrLf, "${trafsn3}-" & newNodeId & vbCrLf)

                            End If
                            newNodeId = newNodeId + 1
                        Next
                        ' The lookbehind removes the "-" placed right after a NodN=value, prefix
                        ' or "Nod=", and any "-" inside a TraffPoints value.
                        nodeChunkText = System.Text.RegularExpressions.Regex.Replace(nodeChunkText, "(?<=(Nod\d*=\d*,|Nod=|TraffPoints=[-\d,]*))-", "")
                        Me.ProgressBar1.Value = 5
                        System.Windows.Forms.Application.DoEvents()
                        Me.Label18.Refresh()
                        Me.Label18.Text = "Сохраняем файл..."
                        ' Append mode writes the chunks to the output in their original order, one
                        ' per pass of this loop.
                        My.Computer.FileSystem.WriteAllText(Me.TextBox30.Text, nodeChunkText, True, System.Text.Encoding.Default)
                        ' After the loop the counter is start + count, so the last number is the
                        ' counter - 1. Start 1 with 500 IDs reports 500, and the last number is 500.
                        nodeInfo2 = "Обработано " & nodeIds.Count & " группы узлов" & vbCrLf & "Последний номер " & newNodeId - 1 & vbCrLf & vbCrLf & vbCrLf
                        Me.ProgressBar1.Value = 6
                        ' The next target is one chunk size past this chunk's CRLF, and the next
                        ' start is just after that CRLF.
                        nodeChunkTarget = nodeChunkEnd + nodeChunkSize + 2
                        nodeChunkStart = nodeChunkEnd + 2
                    End If
                Next
            End If


        End If
        ' This holds the node output path. It is pointed at the temporary copy when the road pass
        ' reads the node result.
        nodePassFile = Me.TextBox30.Text

        If Me.CheckBox16.Checked = True Then

            System.Windows.Forms.Application.DoEvents()
            Me.Label18.Refresh()
            Me.Label18.Text = "Считываем файл..."
            mapText = ""
            ' Without road renumbering, the original map is only searched.
            If Me.CheckBox17.Checked = False Then
                mapText = My.Computer.FileSystem.ReadAllText(Me.TextBox31.Text, System.Text.Encoding.Default)
            ElseIf Me.CheckBox17.Checked = True Then
                ' Road renumbering on its own starts from the original map, so a leftover output
                ' file is removed first.
                If Me.CheckBox14.Checked = False Then
                    mapText = My.Computer.FileSystem.ReadAllText(Me.TextBox31.Text, System.Text.Encoding.Default)
                    outputExists = My.Computer.FileSystem.FileExists(Me.TextBox30.Text)
                    If outputExists = True Then
                        My.Computer.FileSystem.DeleteFile(Me.TextBox30.Text, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)
                    End If
                Else
                    ' With both renumberings, the road pass starts from the node result. That file
                    ' is renamed to _TempNodID.pm in the same folder, so road chunks are appended
                    ' to the output name starting from no file.
                    mapText = My.Computer.FileSystem.ReadAllText(Me.TextBox30.Text, System.Text.Encoding.Default)
                    My.Computer.FileSystem.RenameFile(Me.TextBox30.Text, "_TempNodID.pm")
                    ' nodePassFile now points at the renamed file so it can be removed at the end.
                    nodePassFile = nodePassFile.Substring(0, nodePassFile.LastIndexOf("\")) & "\_TempNodID.pm"


                End If
            End If

            Me.ProgressBar1.Value = 7
            System.Windows.Forms.Application.DoEvents()
            Me.Label18.Refresh()
            Me.Label18.Text = "Ищем ID дороги..."
            roadIds = FindRoadIds(mapText)
            Me.ProgressBar1.Value = 8
            System.Windows.Forms.Application.DoEvents()
            Me.Label18.Refresh()
            Me.Label18.Text = "Сортируем ID дорог..."
            ' The list is sorted ascending as for nodes, so the largest road ID ends up last.
            roadIds.Sort()
            idCount = 0
            idCount = roadIds.Count
            Me.ProgressBar1.Value = 9
            System.Windows.Forms.Application.DoEvents()
            Me.Label43.Refresh()

            Me.Label43.Text = "Найдено ID дорог " & roadIds.Count
            Dim lastId As Integer = 0
            If idCount > 0 Then
                lastId = roadIds(idCount - 1)
            End If
            roadInfo = "Найдено " & roadIds.Count & " групп дорог" & vbCrLf & "Последний номер " & lastId & vbCrLf & vbCrLf
            If Me.CheckBox17.Checked = True Then
                System.Windows.Forms.Application.DoEvents()
                Me.Label18.Refresh()
                Me.Label18.Text = "Меняем номера ID дорог..."
                System.Windows.Forms.Application.DoEvents()
                Me.Label18.Refresh()

                Me.Label18.Text = "Меняем номера ID дорог..."

                roadChunkText = ""
                ' The road pass uses the same chunk size and the same rounded-up count as the node
                ' pass.
                roadChunkSize = Me.TextBox36.Text
                roadChunkStart = 0
                roadTextLength = mapText.Length
                roadChunks = 0
                If roadChunkSize < roadTextLength Then
                    roadChunks = Math.Round(roadTextLength / roadChunkSize)
                Else
                    roadChunks = 1
                End If
                If roadChunks < (roadTextLength / roadChunkSize) Then
                    roadChunks = roadChunks + 1
                End If
                roadChunkTarget = roadChunkSize
                roadChunkEnd = 0
                roadChunk = 0
                For roadChunk = 1 To roadChunks
                    If roadChunkTarget >= roadTextLength Or roadTextLength - roadChunkTarget = 1 Then
                        roadChunkTarget = roadTextLength - 2
                    End If

                    roadChunkEnd = mapText.IndexOf(vbCrLf, roadChunkTarget)
                    If roadChunkEnd < 0 Then roadChunkEnd = roadTextLength - 2

                    If roadChunkEnd > 0 Then
                        roadChunkText = mapText.Substring(roadChunkStart, roadChunkEnd - roadChunkStart + 2)
                        ' As for nodes, numbering restarts in each chunk over the full list, and
                        ' an empty start or a start of 0 becomes 1.
                        newRoadId = Val(Me.TextBox32.Text)
                        If Me.TextBox32.Text = "" OrElse Me.TextBox32.Text = 0 Then
                            newRoadId = 1
                        End If

                        For Each oldRoadId In roadIds
                            System.Windows.Forms.Application.DoEvents()
                            Me.Label44.Refresh()
                            Me.Label44.Text = "Обработано ID дорог " & newRoadId & " в секции " & roadChunk & " из " & roadChunks
                            sectionsDone = roadChunks
                            If oldRoadId <> newRoadId Then
                                ' Roads use the same ascending mapping and "-" marks as nodes.
                                ' Ending the pattern on CRLF keeps RoadID=1 from matching RoadID=12.
                                roadChunkText = System.Text.RegularExpressions.Regex.Replace(roadChunkText, "RoadID=" & oldRoadId & vbCrLf, "RoadID=-" & newRoadId & vbCrLf)

                                ' A TraffRoads line holds two road IDs. The first is matched
                                ' before its comma and the second at the line end, where the
                                ' optional "-" allows a match after the first was marked.
                                roadChunkText = System.Text.RegularExpressions.Regex.Replace(roadChunkText, "(?<traf1>TraffRoads=)" & oldRoadId & "(?<traf2>,(\d*))", "${traf1}-" & newRoadId & "${traf2}")
                                roadChunkText = System.Text.RegularExpressions.Regex.Replace(roadChunkText, "(?<traf1>TraffRoads=(-?\d*),)" & oldRoadId & vbCrLf, "${traf1}-" & newRoadId & vbCrLf)

                            End If
                            newRoadId = newRoadId + 1
                        Next
                        ' Removes the marks after "RoadID=" and inside TraffRoads values.
                        roadChunkText = System.Text.RegularExpressions.Regex.Replace(roadChunkText, "(?<=(RoadID=|TraffRoads=[-\d,]*))-", "")
                        Me.ProgressBar1.Value = 10
                        System.Windows.Forms.Application.DoEvents()
                        Me.Label18.Refresh()
                        Me.Label18.Text = "Сохраняем файл..."
                        ' Road chunks are appended in order, just like the node chunks.
                        My.Computer.FileSystem.WriteAllText(Me.TextBox30.Text, roadChunkText, True, System.Text.Encoding.Default)
                        Me.ProgressBar1.Value = 11
                        ' As with nodes, the list gives the number of road IDs processed.
                        roadInfo2 = "Обработано " & roadIds.Count & " группы дорог" & vbCrLf & "Последний номер " & newRoadId - 1 & vbCrLf & vbCrLf & vbCrLf
                        ' Advances to the next chunk the same way as the node pass.
                        roadChunkTarget = roadChunkEnd + roadChunkSize + 2
                        roadChunkStart = roadChunkEnd + 2
                    End If
                Next
            End If


        End If
        ' The renamed node result is deleted only when all four options are ticked.
        If Me.CheckBox15.Checked = True And Me.CheckBox16.Checked = True And Me.CheckBox14.Checked = True And Me.CheckBox17.Checked = True Then
            outputExists = My.Computer.FileSystem.FileExists(nodePassFile)
            If outputExists = True Then
                My.Computer.FileSystem.DeleteFile(nodePassFile, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)
            End If
        End If
        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()
        Me.Label18.Text = "Работа завершена!"
        Me.Label18.Refresh()
        DateTime2 = DateTime.Now
        Me.ProgressBar1.Value = 12
        ' The summary joins whichever of the four info texts were filled; a pass that did not run
        ' leaves its text empty.
        MsgBox("        Завершено " & vbCrLf & nodeInfo & nodeInfo2 & roadInfo & roadInfo2 & "Время обработки " & rengtime(DateTime1, DateTime2))
        If Me.CheckBox17.Checked = True Or Me.CheckBox14.Checked = True Then
            ' sectionsDone holds the chunk count of the last renumbering pass. The log name is the
            ' output path without its extension, so the log never overwrites the output.
            My.Computer.FileSystem.WriteAllText(System.IO.Path.ChangeExtension(Me.TextBox30.Text, Nothing) & "_Logs.txt", nodeInfo & nodeInfo2 & roadInfo & roadInfo2 & vbCrLf & "Обработано секций: " & sectionsDone & vbCrLf & "Время обработки " & rengtime(DateTime1, DateTime2), False, System.Text.Encoding.Default)
        End If
        Me.ProgressBar1.Value = 0
        Me.Label18.Text = " "
        Me.Label43.Text = " "
        Me.Label44.Text = " "
        Me.Label18.Refresh()
    End Sub

End Class
