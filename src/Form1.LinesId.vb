Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Button39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button39.Click
        OpenFileDialog1.Filter = "MP files (*.mp)|*.mp|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        OpenFileDialog1.ShowDialog()
        TextBox27.Text = OpenFileDialog1.FileName
        ' The log is named after the map without its extension, so it never is the map itself.
        TextBox26.Text = System.IO.Path.ChangeExtension(OpenFileDialog1.FileName, Nothing) & "_LogLINE.txt"
    End Sub

    Private Sub Button38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button38.Click
        SaveFileDialog1.Filter = "TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        SaveFileDialog1.ShowDialog()
        TextBox26.Text = SaveFileDialog1.FileName
    End Sub

    Private Sub Button36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button36.Click
        SaveFileDialog1.Filter = "MP files (*.mp)|*.mp|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        SaveFileDialog1.ShowDialog()
        TextBox25.Text = Replace(SaveFileDialog1.FileName, ".mp", "_LINE.mp")
    End Sub

    ''' <summary>
    ''' The type-change fields are usable only while CheckBox13 is on.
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

    Private Sub Button37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button37.Click
        Dim buff As String
        Dim DateTime1 As Date
        Dim DateTime2 As Date

        If Me.TextBox27.Text = "" Or Me.TextBox26.Text = "" Then
            MsgBox("Укажите пути к файлам!")
            Exit Sub
        End If
        If Me.CheckBox13.Checked = True And Me.TextBox25.Text = "" Then
            MsgBox("Укажите путь для сохранения файла!")
            Exit Sub
        End If
        Dim kolvosec As Integer
        Dim allchet As Integer
        DateTime1 = DateTime.Now
        Me.Cursor = Cursors.WaitCursor
        Me.Label18.Text = "Считываем файл..."
        Me.Label18.Refresh()

        Dim End1 As Integer
        Dim End2 As Integer
        Dim NomerModema As Integer
        Dim buffstr As String
        Dim strtolog As String
        Dim strtolog2 As String
        Dim stroklin As String
        Dim linemp As Integer
        Dim stip As Integer
        Dim strnach As Integer
        Dim DlinaSud As Integer
        Dim strtyp As Integer
        Dim srt As String
        Dim beg2 As String

        strtolog2 = ""
        Me.ProgressBar1.Minimum = 0
        Me.ProgressBar1.Value = 0
        Me.ProgressBar1.Maximum = 10
        Me.ProgressBar1.Value = 1

        ' The file is read and written with Encoding.Default, the system ANSI code page, so the
        ' text keeps the same byte form on output.
        buffstr = My.Computer.FileSystem.ReadAllText(Me.TextBox27.Text, System.Text.Encoding.Default)
        Me.ProgressBar1.Value = 2
        strtolog = ""
        NomerModema = 1
        End1 = 1
        End2 = 1
        stroklin = ""
        buff = ""
        allchet = 0
        strtyp = 1
        strnach = 1
        srt = ""
        linemp = 0
        DlinaSud = 0
        beg2 = ""

        ' DoEvents lets the label and progress bar repaint during this long run on the UI thread.
        ' It also handles queued clicks, so other handlers can run in the middle.
        System.Windows.Forms.Application.DoEvents()
        Me.Label18.Refresh()
        Me.Label18.Text = "Ищем линии..."
        While End1 > 0 And End2 > 0
            If End2 > 0 Then
                ' The [END] searched from End1 is the first one after the block start. The loop
                ' stops once either marker is no longer found.
                End1 = InStr(NomerModema, buffstr, "[POLYLINE]")
            End If
            If End1 > 0 Then
                End2 = InStr(End1, buffstr, "[END]")
            End If

            If End1 > 0 And End2 > 0 Then
                stip = 1
                ' InStr positions are 1-based and Substring is 0-based, hence End1 - 1. The + 5
                ' keeps the 5-character "[END]" in the block.
                stroklin = buffstr.Substring(End1 - 1, End2 - End1 + 5)

                stip = InStr(1, stroklin, vbCrLf & "Nod")
                ' With CheckBox12 on, only blocks that contain a Nod line are checked.
                If Me.CheckBox12.Checked = True Then
                    Dim str As String
                    Dim trr As Integer
                    Dim qus As String()
                    Dim ssu As Integer
                    trr = 0
                    ssu = 0
                    If stip > 0 Then
                        Dim qu2 As String()

                        ' Splitting on CR alone leaves the LF at the start of each later line. The
                        ' "Data" test still matches.
                        qus = stroklin.Split(Chr(13))
                        str = ""
                        For Each str In qus
                            If InStr(1, str, "Data") > 0 Then
                                qu2 = str.Split(Chr(41))
                                kolvosec = qu2.Length
                                ' Splitting on ")" gives one piece per point plus the trailing
                                ' remainder, so pieces minus 2 is the section count.
                                ' "Data0=(1,2),(3,4),(5,6)" gives 4 pieces and 2 sections. CLng
                                ' throws if the threshold box is not numeric.
                                If kolvosec - 2 > CLng(Trim(Me.TextBox28.Text)) Then
                                    strtolog = strtolog & stroklin & vbCrLf & vbCrLf
                                    linemp = stroklin.Length

                                    If Me.CheckBox13.Checked = True Then
                                        allchet = allchet + 1
                                        strtyp = InStr(1, stroklin, vbCrLf & "Type=")
                                        If strtyp <= 0 Then
                                            ' A block without a Type line stays in the log but is
                                            ' left unchanged.
                                            Exit For

                                        Else
                                            ' Starting at strtyp + 3 skips the CRLF found at
                                            ' strtyp itself.
                                            strnach = InStr(strtyp + 3, stroklin, vbCrLf)
                                            ' strtyp is the 1-based position of the CR before
                                            ' "Type=", so 0-based strtyp + 1 is the "T", and the
                                            ' length stops before the next CR. In "[POLYLINE]"
                                            ' CRLF "Type=0x1" CRLF, strtyp is 11, strnach is 21
                                            ' and srt is "Type=0x1".
                                            srt = stroklin.Substring(strtyp + 1, strnach - strtyp - 2)
                                            ' The ";old -> new" line records the change in front
                                            ' of the block and shifts every later position by
                                            ' DlinaSud.
                                            beg2 = ";" & srt & " -> " & Me.TextBox24.Text & vbCrLf
                                            DlinaSud = beg2.Length
                                            ' This replaces every occurrence of the old type line
                                            ' text inside the block, not only the first.
                                            stroklin = Replace(stroklin, srt, "Type=" & Me.TextBox24.Text)
                                            ' linemp is the block length before the type was
                                            ' replaced, so exactly the old block is removed even
                                            ' when the new type text has a different length.
                                            buffstr = buffstr.Remove(End1 - 1, linemp)
                                            buffstr = buffstr.Insert(End1 - 1, beg2 & stroklin)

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
                    Dim str As String
                    Dim qus As String()
                    Dim qu2 As String()
                    qus = stroklin.Split(Chr(13))
                    str = ""
                    For Each str In qus
                        If InStr(1, str, "Data") > 0 Then
                            qu2 = str.Split(Chr(41))
                            kolvosec = qu2.Length
                            If kolvosec - 2 > CLng(Trim(Me.TextBox28.Text)) Then
                                strtolog = strtolog & stroklin & vbCrLf & vbCrLf
                                linemp = stroklin.Length

                                If Me.CheckBox13.Checked = True Then
                                    allchet = allchet + 1
                                    strtyp = InStr(1, stroklin, vbCrLf & "Type=")
                                    If strtyp <= 0 Then
                                        Exit For

                                    Else
                                        strnach = InStr(strtyp + 3, stroklin, vbCrLf)
                                        srt = stroklin.Substring(strtyp + 1, strnach - strtyp - 2)
                                        beg2 = ";" & srt & " -> " & Me.TextBox24.Text & vbCrLf
                                        DlinaSud = beg2.Length
                                        stroklin = Replace(stroklin, srt, "Type=" & Me.TextBox24.Text)
                                        buffstr = buffstr.Remove(End1 - 1, linemp)
                                        buffstr = buffstr.Insert(End1 - 1, beg2 & stroklin)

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

            ' Adding DlinaSud steps past the comment line inserted in front of a changed block.
            ' Without it the search would land on the same [POLYLINE] again.
            NomerModema = End1 + 1 + DlinaSud
        End While
        NomerModema = 1
        End1 = 1
        End2 = 1
        Me.ProgressBar1.Value = 3
        strtolog2 = "Лог-файл утилиты mpUlilities вкладки Линии" & vbCrLf & "Обработан файл " & Me.TextBox27.Text & vbCrLf & "Дата обработки " & System.DateTime.Now & vbCrLf & "Найдено " & allchet & " блоков линий более " & Me.TextBox28.Text & " секций." & vbCrLf & "Логирует найденные линии где присутствует количество секций между узлами" & vbCrLf & "более чем указано в настройках поиска." & vbCrLf & vbCrLf & vbCrLf
        Me.ProgressBar1.Value = 4
        If Me.CheckBox13.Checked = True Then
            System.Windows.Forms.Application.DoEvents()
            Me.Label18.Refresh()
            Me.Label18.Text = "Сохраняем карту..."
            My.Computer.FileSystem.WriteAllText(Me.TextBox25.Text, buffstr, False, System.Text.Encoding.Default)
            Me.ProgressBar1.Value = 5
        End If

        System.Windows.Forms.Application.DoEvents()
        Me.Label18.Refresh()
        Me.Label18.Text = "Сохраняем логфайл..."
        My.Computer.FileSystem.WriteAllText(Me.TextBox26.Text, strtolog2 & strtolog, False, System.Text.Encoding.Default)
        Me.ProgressBar1.Value = 6
        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()
        Me.Label18.Text = "Работа завершена!"
        Me.Label18.Refresh()
        DateTime2 = DateTime.Now
        Me.ProgressBar1.Value = 10
        MsgBox("        Завершено " & vbCrLf & "Найдено " & allchet & " линий" & vbCrLf & "более " & Me.TextBox28.Text & " секций" & vbCrLf & "Время обработки " & rengtime(DateTime1, DateTime2))
        Me.ProgressBar1.Value = 0
        Me.Label18.Text = " "
        Me.Label18.Refresh()
    End Sub

    Private Sub Button35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button35.Click
        MsgBox("                        Утилита Линии " & vbCrLf & vbCrLf & "Данная утилита - ищет в файле mp" & vbCrLf & "линии, где количество секций между узлами" & vbCrLf & "более чем указано в поле секции.")
    End Sub

    ''' <summary>
    ''' CheckBox11 follows CheckBox5: it is turned on and enabled with it, and turned off and
    ''' disabled without it.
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

    Private Sub Button44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button44.Click
        OpenFileDialog1.Filter = "MP files (*.mp)|*.mp|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        OpenFileDialog1.ShowDialog()
        TextBox31.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub Button43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button43.Click
        SaveFileDialog1.Filter = "MP files (*.mp)|*.mp|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        SaveFileDialog1.ShowDialog()
        TextBox30.Text = Replace(SaveFileDialog1.FileName, ".mp", "_ID.mp")
    End Sub

    Private Sub Button42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button42.Click
        Dim DateTime1 As DateTime
        Dim DateTime2 As DateTime
        Dim rzmek As Generic.List(Of Integer)
        Dim rmmz As Generic.List(Of Integer)
        Dim NomerModema As Integer
        Dim springstedn As String
        If Me.TextBox31.Text = "" Then
            MsgBox("Укажите путь к файлу mp!")
            Exit Sub
        End If
        If Me.CheckBox14.Checked = True And Me.TextBox30.Text = "" Then
            MsgBox("Укажите путь к файлу mp!")
            Exit Sub
        End If
        If Me.CheckBox17.Checked = True And Me.TextBox30.Text = "" Then
            MsgBox("Укажите путь к файлу mp!")
            Exit Sub
        End If
        DateTime1 = DateTime.Now
        rzmek = New Generic.List(Of Integer)
        Dim infomodem2 As String = ""
        Dim infomodem As String = ""
        rmmz = New Generic.List(Of Integer)
        Dim infooob2 As String = ""
        Dim infooob As String = ""
        Dim bufinfo4 As String = ""
        NomerModema = 0
        Me.ProgressBar1.Minimum = 0
        Me.ProgressBar1.Value = 0
        Me.ProgressBar1.Maximum = 12
        Me.ProgressBar1.Value = 1
        Dim bufinfo2 As Integer
        Dim filespath As String
        Dim kolvosech As Integer
        Dim kolvosecsch As Integer
        Dim kolvosecpl As Integer
        Dim dljboll3 As Integer
        Dim dljboll4 As Integer
        Dim potun As Integer
        Dim potu1 As Integer
        Dim appd As Integer
        Dim appk As Integer
        Dim linelops2 As String
        Dim sssp As Integer
        Dim linetokroad As String
        Dim road100mp2 As Integer
        Dim roadxk As Integer
        Dim roznosta As Integer
        Dim sechnx As Integer
        Dim sechxk As Integer
        Dim sechcor As Integer
        Dim sechstr As Integer
        Dim pp2 As Integer
        Dim sechR20r As Integer
        Dim sss5k As Integer

        If Me.CheckBox15.Checked = True Then
            Me.Cursor = Cursors.WaitCursor
            Me.Label18.Text = "Считываем файл..."
            Me.Label18.Refresh()
            filespath = My.Computer.FileSystem.ReadAllText(Me.TextBox31.Text, System.Text.Encoding.Default)
            bufinfo4 = My.Computer.FileSystem.FileExists(Me.TextBox30.Text)
            If bufinfo4 = True Then
                ' AllDialogs lets Windows show its confirmation and progress dialogs, and the old
                ' file goes to the Recycle Bin.
                My.Computer.FileSystem.DeleteFile(Me.TextBox30.Text, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)
            End If
            Me.ProgressBar1.Value = 2
            System.Windows.Forms.Application.DoEvents()
            Me.Label18.Refresh()
            Me.Label18.Text = "Ищем узлы..."
            rzmek = sechnod(filespath.ToString)
            Me.ProgressBar1.Value = 3
            System.Windows.Forms.Application.DoEvents()
            Me.Label18.Refresh()
            Me.Label18.Text = "Сортируем узлы..."
            ' The list is sorted ascending, so its last element is the largest ID.
            rzmek.Sort()
            bufinfo2 = 0
            Me.ProgressBar1.Value = 4
            bufinfo2 = rzmek.Count
            System.Windows.Forms.Application.DoEvents()
            Me.Label43.Refresh()
            Me.Label43.Text = "Найдено узлов " & bufinfo2
            Dim bufinfo3 As Integer = 0
            If bufinfo2 > 0 Then
                bufinfo3 = rzmek(bufinfo2 - 1)
            End If
            infomodem = "Найдено " & bufinfo2 & " групп узлов" & vbCrLf & "Последний номер " & bufinfo3 & vbCrLf & vbCrLf
            If Me.CheckBox14.Checked = True Then
                System.Windows.Forms.Application.DoEvents()
                Me.Label18.Refresh()
                Me.Label18.Text = "Меняем номера узлов..."
                System.Windows.Forms.Application.DoEvents()
                Me.Label18.Refresh()
                Me.Label18.Text = "Меняем номера узлов..."

                linelops2 = ""
                ' The text boxes are converted to Integer implicitly, so non-numeric text throws.
                kolvosech = Me.TextBox36.Text
                potu1 = 0
                dljboll4 = filespath.Length
                dljboll3 = 0
                If kolvosech < dljboll4 Then
                    ' The chunk count is length divided by chunk size, rounded up. Math.Round
                    ' rounds halves to even, so the next check adds one. For example, 2500 / 1000
                    ' rounds to 2, which is below 2.5, giving 3 chunks.
                    dljboll3 = Math.Round(dljboll4 / kolvosech)
                Else
                    dljboll3 = 1
                End If
                If dljboll3 < (dljboll4 / kolvosech) Then
                    dljboll3 = dljboll3 + 1
                End If
                potun = kolvosech
                appk = 0
                appd = 0
                For appd = 1 To dljboll3
                    ' Clamping to length - 2 keeps IndexOf inside the string and lets it find a
                    ' CRLF that ends the file.
                    If potun >= dljboll4 Or dljboll4 - potun = 1 Then
                        potun = dljboll4 - 2
                    End If

                    ' Each chunk is cut at the first CRLF at or after the target offset, so no
                    ' line is split between chunks.
                    appk = filespath.IndexOf(vbCrLf, potun)
                    ' A map without a final line break ends its last chunk at its end.
                    If appk < 0 Then appk = dljboll4 - 2
                    If appk > 0 Then
                        ' The + 2 keeps the CRLF, and the next chunk begins right after it.
                        linelops2 = filespath.Substring(potu1, appk - potu1 + 2)
                        kolvosecsch = Val(Me.TextBox29.Text)
                        kolvosecpl = Val(Me.TextBox29.Text)
                        ' An empty or zero start value begins numbering at 1.
                        If Me.TextBox29.Text = "" OrElse Me.TextBox29.Text = 0 Then
                            kolvosecpl = 1
                        End If
                        ' A NodesN= line directly before [END] is dropped from the chunk before
                        ' renumbering.
                        linelops2 = System.Text.RegularExpressions.Regex.Replace(linelops2, "Nodes(\d*)=(\S*)" & vbCrLf & "\[END\]", "[END]")
                        ' The counter restarts from the start value in every chunk and walks the
                        ' whole sorted list, so a given old ID maps to the same new ID in every
                        ' chunk.
                        For Each sssp In rzmek
                            System.Windows.Forms.Application.DoEvents()
                            Me.Label44.Refresh()
                            Me.Label44.Text = "Обработано узлов " & kolvosecpl & " в секции " & appd & " из " & dljboll3
                            NomerModema = dljboll3
                            If sssp <> kolvosecpl Then
                                ' Old IDs are replaced in ascending order, and the i-th smallest
                                ' becomes start + i. For example, 5, 9 and 12 from start 1 become
                                ' 1, 2 and 3. A new number is written with a "-" in front, so no
                                ' later old ID matches it and no value is rewritten twice; the
                                ' marks are removed after the loop.
                                linelops2 = System.Text.RegularExpressions.Regex.Replace(linelops2, "(?<nodrn>Nod(\d*)=(\d*),)" & sssp & "(?<nodkn>(,))", "${nodrn}-" & kolvosecpl & "${nodkn}")
                                ' Each pattern ends in a comma or CRLF, so replacing ID 1 does not
                                ' touch 12 or 10.
                                linelops2 = System.Text.RegularExpressions.Regex.Replace(linelops2, "(?<nodrs>Nod=)" & sssp & vbCrLf, "${nodrs}-" & kolvosecpl & vbCrLf)

                                linelops2 = System.Text.RegularExpressions.Regex.Replace(linelops2, "(?<trafsn1>TraffPoints=)" & sssp & "(?<trafsk1>(,))", "${trafsn1}-" & kolvosecpl & "${trafsk1}")
                                linelops2 = System.Text.RegularExpressions.Regex.Replace(linelops2, "(?<trafsn2>TraffPoints=(-?\d*),)" & sssp & "(?<trafsk2>(,))", "${trafsn2}-" & kolvosecpl & "${trafsk2}")
                                linelops2 = System.Text.RegularExpressions.Regex.Replace(linelops2, "(?<trafsn3>TraffPoints=(-?\d*),(-?\d*),)" & sssp & vbCrLf, "${trafsn3}-" & kolvosecpl & vbCrLf)

                            End If
                            ' This increments even when an ID already equals its new number, so
                            ' the new number stays tied to the list position.
                            kolvosecpl = kolvosecpl + 1
                        Next
                        linelops2 = System.Text.RegularExpressions.Regex.Replace(linelops2, "(?<=(Nod\d*=\d*,|Nod=|TraffPoints=[-\d,]*))-", "")
                        Me.ProgressBar1.Value = 5
                        System.Windows.Forms.Application.DoEvents()
                        Me.Label18.Refresh()
                        Me.Label18.Text = "Сохраняем файл..."
                        ' Chunks are appended to the output, which is why an existing output file
                        ' is deleted before the first chunk.
                        My.Computer.FileSystem.WriteAllText(Me.TextBox30.Text, linelops2, True, System.Text.Encoding.Default)
                        ' After the loop the counter is start + count, so the last number is the
                        ' counter - 1. Start 1 with 500 IDs reports 500, and the last number is 500.
                        infomodem2 = "Обработано " & rzmek.Count & " группы узлов" & vbCrLf & "Последний номер " & kolvosecpl - 1 & vbCrLf & vbCrLf & vbCrLf
                        Me.ProgressBar1.Value = 6
                        ' The next target offset is one chunk size past the end of this chunk.
                        potun = appk + kolvosech + 2
                        potu1 = appk + 2
                    End If
                Next
            End If


        End If
        springstedn = Me.TextBox30.Text

        If Me.CheckBox16.Checked = True Then

            System.Windows.Forms.Application.DoEvents()
            Me.Label18.Refresh()
            Me.Label18.Text = "Считываем файл..."
            filespath = ""
            If Me.CheckBox17.Checked = False Then
                filespath = My.Computer.FileSystem.ReadAllText(Me.TextBox31.Text, System.Text.Encoding.Default)
            ElseIf Me.CheckBox17.Checked = True Then
                If Me.CheckBox14.Checked = False Then
                    filespath = My.Computer.FileSystem.ReadAllText(Me.TextBox31.Text, System.Text.Encoding.Default)
                    bufinfo4 = My.Computer.FileSystem.FileExists(Me.TextBox30.Text)
                    If bufinfo4 = True Then
                        My.Computer.FileSystem.DeleteFile(Me.TextBox30.Text, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)
                    End If
                Else
                    ' With node renumbering also on, the road pass starts from the node pass
                    ' output instead of the input file.
                    filespath = My.Computer.FileSystem.ReadAllText(Me.TextBox30.Text, System.Text.Encoding.Default)
                    ' RenameFile takes a bare name, so the node-renumbered file stays in its
                    ' folder as _TempNodID.pm. The next line rebuilds its full path from the text
                    ' before the last backslash. The road pass then writes a fresh output file.
                    My.Computer.FileSystem.RenameFile(Me.TextBox30.Text, "_TempNodID.pm")
                    springstedn = springstedn.Substring(0, springstedn.LastIndexOf("\")) & "\_TempNodID.pm"


                End If
            End If

            Me.ProgressBar1.Value = 7
            System.Windows.Forms.Application.DoEvents()
            Me.Label18.Refresh()
            Me.Label18.Text = "Ищем ID дороги..."
            rmmz = sechrod(filespath)
            Me.ProgressBar1.Value = 8
            System.Windows.Forms.Application.DoEvents()
            Me.Label18.Refresh()
            Me.Label18.Text = "Сортируем ID дорог..."
            rmmz.Sort()
            bufinfo2 = 0
            bufinfo2 = rmmz.Count
            Me.ProgressBar1.Value = 9
            System.Windows.Forms.Application.DoEvents()
            Me.Label43.Refresh()

            Me.Label43.Text = "Найдено ID дорог " & rmmz.Count
            Dim bufinfo3 As Integer = 0
            If bufinfo2 > 0 Then
                bufinfo3 = rmmz(bufinfo2 - 1)
            End If
            infooob = "Найдено " & rmmz.Count & " групп дорог" & vbCrLf & "Последний номер " & bufinfo3 & vbCrLf & vbCrLf
            If Me.CheckBox17.Checked = True Then
                System.Windows.Forms.Application.DoEvents()
                Me.Label18.Refresh()
                Me.Label18.Text = "Меняем номера ID дорог..."
                System.Windows.Forms.Application.DoEvents()
                Me.Label18.Refresh()

                Me.Label18.Text = "Меняем номера ID дорог..."

                linetokroad = ""
                road100mp2 = Me.TextBox36.Text
                roadxk = 0
                roznosta = filespath.Length
                sechxk = 0
                If road100mp2 < roznosta Then
                    sechxk = Math.Round(roznosta / road100mp2)
                Else
                    sechxk = 1
                End If
                If sechxk < (roznosta / road100mp2) Then
                    sechxk = sechxk + 1
                End If
                sechcor = road100mp2
                sechstr = 0
                pp2 = 0
                For pp2 = 1 To sechxk
                    If sechcor >= roznosta Or roznosta - sechcor = 1 Then
                        sechcor = roznosta - 2
                    End If

                    sechstr = filespath.IndexOf(vbCrLf, sechcor)
                    If sechstr < 0 Then sechstr = roznosta - 2

                    If sechstr > 0 Then
                        linetokroad = filespath.Substring(roadxk, sechstr - roadxk + 2)
                        sechnx = Val(Me.TextBox32.Text)
                        sechR20r = Val(Me.TextBox32.Text)
                        If Me.TextBox32.Text = "" OrElse Me.TextBox32.Text = 0 Then
                            sechR20r = 1
                        End If

                        For Each sss5k In rmmz
                            System.Windows.Forms.Application.DoEvents()
                            Me.Label44.Refresh()
                            Me.Label44.Text = "Обработано ID дорог " & sechR20r & " в секции " & pp2 & " из " & sechxk
                            NomerModema = sechxk
                            If sss5k <> sechR20r Then
                                ' Roads use the same ascending mapping and "-" marks as nodes.
                                ' Ending the pattern on CRLF keeps RoadID=1 from matching RoadID=12.
                                linetokroad = System.Text.RegularExpressions.Regex.Replace(linetokroad, "RoadID=" & sss5k & vbCrLf, "RoadID=-" & sechR20r & vbCrLf)

                                linetokroad = System.Text.RegularExpressions.Regex.Replace(linetokroad, "(?<traf1>TraffRoads=)" & sss5k & "(?<traf2>,(\d*))", "${traf1}-" & sechR20r & "${traf2}")
                                linetokroad = System.Text.RegularExpressions.Regex.Replace(linetokroad, "(?<traf1>TraffRoads=(-?\d*),)" & sss5k & vbCrLf, "${traf1}-" & sechR20r & vbCrLf)

                            End If
                            sechR20r = sechR20r + 1
                        Next
                        linetokroad = System.Text.RegularExpressions.Regex.Replace(linetokroad, "(?<=(RoadID=|TraffRoads=[-\d,]*))-", "")
                        Me.ProgressBar1.Value = 10
                        System.Windows.Forms.Application.DoEvents()
                        Me.Label18.Refresh()
                        Me.Label18.Text = "Сохраняем файл..."
                        My.Computer.FileSystem.WriteAllText(Me.TextBox30.Text, linetokroad, True, System.Text.Encoding.Default)
                        Me.ProgressBar1.Value = 11
                        ' As with nodes, the list gives the number of road IDs processed.
                        infooob2 = "Обработано " & rmmz.Count & " группы дорог" & vbCrLf & "Последний номер " & sechR20r - 1 & vbCrLf & vbCrLf & vbCrLf
                        sechcor = sechstr + road100mp2 + 2
                        roadxk = sechstr + 2
                    End If
                Next
            End If


        End If
        ' This removes the _TempNodID.pm copy left by the rename, after the road pass has written
        ' the final output.
        If Me.CheckBox15.Checked = True And Me.CheckBox16.Checked = True And Me.CheckBox14.Checked = True And Me.CheckBox17.Checked = True Then
            bufinfo4 = My.Computer.FileSystem.FileExists(springstedn)
            If bufinfo4 = True Then
                My.Computer.FileSystem.DeleteFile(springstedn, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)
            End If
        End If
        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()
        Me.Label18.Text = "Работа завершена!"
        Me.Label18.Refresh()
        DateTime2 = DateTime.Now
        Me.ProgressBar1.Value = 12
        MsgBox("        Завершено " & vbCrLf & infomodem & infomodem2 & infooob & infooob2 & "Время обработки " & rengtime(DateTime1, DateTime2))
        If Me.CheckBox17.Checked = True Or Me.CheckBox14.Checked = True Then
            ' NomerModema holds the chunk count of the last renumbering pass. The log name is the
            ' output path without its extension, so the log never overwrites the output.
            My.Computer.FileSystem.WriteAllText(System.IO.Path.ChangeExtension(Me.TextBox30.Text, Nothing) & "_Logs.txt", infomodem & infomodem2 & infooob & infooob2 & vbCrLf & "Обработано секций: " & NomerModema & vbCrLf & "Время обработки " & rengtime(DateTime1, DateTime2), False, System.Text.Encoding.Default)
        End If
        Me.ProgressBar1.Value = 0
        Me.Label18.Text = " "
        Me.Label43.Text = " "
        Me.Label44.Text = " "
        Me.Label18.Refresh()
    End Sub

End Class
