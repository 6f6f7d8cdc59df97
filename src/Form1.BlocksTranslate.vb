' Finds `[POLYLINE]` and `[POLYGON]` blocks in .mp map text that hold more than one "Data" line.
' It copies each such block into a log file and can rewrite each one's `Type=` line to a value
' typed by the user, putting a `;old -> new` line above it and saving the edited map. A second
' handler reads perevod.cfg and runs a chain of text substitutions over another .mp file: upper
' case, then UA-EN, then transliteration through all_toTransl. Each stage works on the previous
' stage's output and is saved to its own file. The remaining buttons fill the path boxes from file
' dialogs, adding a suffix that depends on the stage. The handlers share state only through the
' form's controls, and ProgressBar1 and Label18 report which stage is running.
Imports System.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When checked, Button3 rewrites the Type line of each matched block and saves the edited map
    ''' to the path in TextBox9; without it the map text is only searched and logged.
    ''' </summary>
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Source .mp path for Button6, filled by Button7; TextBox4, TextBox5 and TextBox6 are the
    ''' outputs of the upper-case, UA-EN and translit stages, enabled by CheckBox2, CheckBox3 and
    ''' CheckBox4.
    ''' </summary>
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Both long handlers give it the range 0 to 10, step it once per stage and set it back to 0
    ''' when done.
    ''' </summary>
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' CheckBox5 enables the polyline scan and CheckBox6 the polygon scan; Button3 refuses to run
    ''' unless at least one is set.
    ''' </summary>
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' TextBox12 holds the new type written into polyline blocks, TextBox13 the one for polygon
    ''' blocks; the text is put after "Type=" exactly as typed.
    ''' </summary>
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox

    '==============================================================
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' TextBox1 is the map to read and TextBox2 the log to write; both are required because
        ' every run that passes these checks writes the log.
        If Me.TextBox1.Text = "" Or Me.TextBox2.Text = "" Then
            MsgBox("Укажите пути к файлам!")
            Exit Sub
        End If

        ' The save path is needed only when CheckBox1 asks for the edited map to be written.
        If Me.CheckBox1.Checked = True And TextBox9.Text = "" Then
            MsgBox("Укажите путь для сохранения файла!")
            Exit Sub
        End If
        ' This check also guarantees that the log-writing condition further down is true.
        If Not CheckBox5.Checked And Not CheckBox6.Checked Then
            MsgBox("Нет данных для обработки" & vbCrLf & "Необходимо отметить флажками линии или полигоны")
            Exit Sub
        End If

        Dim time1 As DateTime = DateTime.Now
        Me.Cursor = Cursors.WaitCursor
        Label18.Text = "Считываем файл..."
        Label18.Refresh()
        '----- задаем переменные
        Dim time2 As DateTime
        Dim mpfile As String  'имя открываемого исходного файла
        mpfile = Me.TextBox1.Text
        Dim logfile As String  'имя создаваемого лога
        logfile = Me.TextBox2.Text
        Dim FileText As String 'содержимое файла
        Dim CapsText As String
        Dim LogText As String
        Dim CapsStr As String
        Dim PolyLineText As String
        Dim PolygonenText As String
        Dim DataFlag, LineCount, PolygonenCount As Integer
        Dim search_start As Integer
        Dim block_start As Integer
        Dim razdel As String
        Dim n, n1, n3, n_start As Integer
        n_start = 0
        razdel = ""
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = 10
        'считывание файла
        ProgressBar1.Value = 1
        ' Every read and write in this file uses Encoding.Default, so the output keeps the code
        ' page the input was read with.
        FileText = My.Computer.FileSystem.ReadAllText(mpfile, Encoding.Default)
        ProgressBar1.Value = 2
        '--запоминание исходного файла, если пользователь поставил галочку что надо его сохранять
        If CheckBox1.Checked = True Then
            CapsText = FileText
        End If
        ProgressBar1.Value = 3
        '------------------------------------------------
        CapsStr = ""
        LogText = ""
        PolyLineText = ""
        LineCount = 0
        PolygonenCount = 0
        ' block_start and n3 start at 1 so the Do While condition below holds on the first pass;
        ' search_start is a 1-based InStr position.
        search_start = 1
        block_start = 1
        n = 1
        n1 = 1
        n3 = 1
        CapsStr = ""
        DataFlag = 0
        razdel = ""
        PolygonenText = ""
        n_start = 0
        Dim str_n As Integer
        Dim oldtext_n As Integer
        oldtext_n = 0
        '=============== ищем полилинии ==============
        If CheckBox5.Checked Then
            System.Windows.Forms.Application.DoEvents()
            Label18.Text = "Ищем линии..."
            Label18.Refresh()
            ' Each pass finds the next "[POLYLINE]" at or after search_start and the first "[END]"
            ' after it. InStr returns 0 when nothing is found, which ends the loop.
            Do While block_start > 0 And n3 > 0
                If n3 > 0 Then
                    block_start = InStr(search_start, FileText, "[POLYLINE]")
                End If
                If block_start > 0 Then
                    n3 = InStr(block_start, FileText, "[END]")
                End If
                If block_start > 0 And n3 > 0 Then
                    ' The length includes the five characters of "[END]": with block_start=10 and
                    ' n3=50, the substring starts at index 9, is 45 long, and ends on the "]" at
                    ' 1-based position 54.
                    CapsStr = FileText.Substring(block_start - 1, n3 - block_start + 5)
                    ' Searching for CrLf plus "Data" matches only at the start of a line; a second
                    ' match after n1+4 means the block has at least two Data lines, and only such
                    ' blocks are taken.
                    n1 = InStr(1, CapsStr, vbCrLf & "Data")
                    If n1 > 0 Then
                        If InStr(n1 + 4, CapsStr, vbCrLf & "Data") > 0 Then
                            ' With CheckBox11 clear, every block with two or more Data lines is
                            ' taken; with it checked, such a block is taken only if it also has a
                            ' line starting with "Nod" (the Else branch).
                            If Me.CheckBox11.Checked = False Then
                                PolyLineText = PolyLineText + CapsStr + vbCrLf + vbCrLf
                                '-------------------------------------------------------

                                'запоминаем строку длиной до завершающего слова [end] для корректного 
                                'последующего перемещения каретки чтения страницы файла
                                oldtext_n = CapsStr.Length
                                '-------------------------------------------------------
                                '  теперь меняем тип в строке, в которой ищем
                                If CheckBox1.Checked = True Then
                                    ' str_n is the 1-based position of the CR that ends the line
                                    ' before "Type=", and str_n1 is the CR that ends the Type
                                    ' line.
                                    str_n = InStr(1, CapsStr, vbCrLf + "Type=")
                                    If str_n > 0 Then
                                        Dim str_n1 As Integer
                                        str_n1 = InStr(str_n + 3, CapsStr, vbCrLf)
                                        Dim str_type As String
                                        ' Example: for "[POLYLINE]" CrLf "Type=0x01" CrLf,
                                        ' str_n=11 and str_n1=22, so Substring(12, 9) gives
                                        ' "Type=0x01", the whole line without its line break.
                                        str_type = CapsStr.Substring(str_n + 1, str_n1 - str_n - 2)

                                        Dim addtext As String
                                        ' With old line "Type=0x01" and TextBox12 "0x02", addtext
                                        ' is ";Type=0x01 -> 0x02" plus CrLf, and the block's line
                                        ' becomes "Type=0x02".
                                        addtext = ";" & str_type & " -> " & TextBox12.Text & vbCrLf
                                        ' The length of the inserted line is kept so that the next
                                        ' search start can skip over it (see the search_start
                                        ' update after the If).
                                        n_start = addtext.Length
                                        ' Replace acts on every occurrence of the old Type text
                                        ' inside the block, not only on its first line.
                                        CapsStr = Replace(CapsStr, str_type, "Type=" & TextBox12.Text)
                                        '  записываем в строку, из которой берем символы для перевода
                                        FileText = FileText.Remove(block_start - 1, oldtext_n)
                                        FileText = FileText.Insert(block_start - 1, addtext + CapsStr)
                                    End If
                                End If

                                '----------------------
                                LineCount = LineCount + 1
                            Else
                                ' Same collection and type rewrite as the branch above, taken only
                                ' when CheckBox11 is checked and the block has a line starting
                                ' with "Nod".
                                If InStr(1, CapsStr, vbCrLf & "Nod") > 0 Then

                                    PolyLineText = PolyLineText + CapsStr + vbCrLf + vbCrLf
                                    '-------------------------------------------------------

                                    'запоминаем строку длиной до завершающего слова [end] для корректного 
                                    'последующего перемещения каретки чтения страницы файла
                                    oldtext_n = CapsStr.Length
                                    '-------------------------------------------------------
                                    '  теперь меняем тип в строке, в которой ищем
                                    If CheckBox1.Checked = True Then
                                        ' Same Type-line extraction as above: str_n points at the
                                        ' CR before "Type=", and the substring covers the line up
                                        ' to the next CR.
                                        str_n = InStr(1, CapsStr, vbCrLf + "Type=")
                                        If str_n > 0 Then
                                            Dim str_n1 As Integer
                                            str_n1 = InStr(str_n + 3, CapsStr, vbCrLf)
                                            Dim str_type As String
                                            str_type = CapsStr.Substring(str_n + 1, str_n1 - str_n - 2)

                                            Dim addtext As String
                                            addtext = ";" & str_type & " -> " & TextBox12.Text & vbCrLf
                                            n_start = addtext.Length
                                            CapsStr = Replace(CapsStr, str_type, "Type=" & TextBox12.Text)
                                            '  записываем в строку, из которой берем символы для перевода
                                            FileText = FileText.Remove(block_start - 1, oldtext_n)
                                            FileText = FileText.Insert(block_start - 1, addtext + CapsStr)
                                        End If
                                    End If
                                    '----------------------
                                    LineCount = LineCount + 1
                                End If
                            End If
                        End If
                    End If
                    DataFlag = 0
                End If
                ' Example: a block found at 100 with no rewrite makes the next search start at
                ' 102, past the "[" of this tag, so the same tag is not found again. With a
                ' 20-character added line it starts at 122, inside the moved tag; without n_start
                ' the search would land in the added line and find the same block again. When
                ' block_start is 0 the value is unused because the loop exits.
                search_start = block_start + 2 + n_start
                n_start = 0
            Loop
            ' Reset so that the polygon loop's While condition starts true; otherwise the zero
            ' that ended the polyline loop would stop it from running at all.
            block_start = 1
            n3 = 1
            search_start = 1
        End If
        ProgressBar1.Value = 4
        '=============== ищем полигоны ================
        If CheckBox6.Checked Then
            System.Windows.Forms.Application.DoEvents()
            Label18.Text = "Ищем полигоны..."
            Label18.Refresh()
            Do While block_start > 0 And n3 > 0
                If n3 > 0 Then
                    ' Same scan as for polylines but with no "Nod" filter, with TextBox13 as the
                    ' new type, and with blocks appended to the same PolyLineText, so the log
                    ' lists both kinds.
                    block_start = InStr(search_start, FileText, "[POLYGON]")
                End If
                If block_start > 0 Then
                    n3 = InStr(block_start, FileText, "[END]")
                End If
                If block_start > 0 And n3 > 0 Then
                    CapsStr = FileText.Substring(block_start - 1, n3 - block_start + 5)
                    n1 = InStr(1, CapsStr, vbCrLf & "Data")
                    If n1 > 0 Then
                        If InStr(n1 + 4, CapsStr, vbCrLf & "Data") > 0 Then
                            PolyLineText = PolyLineText + CapsStr + vbCrLf + vbCrLf
                            '-------------------------------------------------------
                            'запоминаем строку длиной до завершающего слова [end] для корректного 
                            'последующего перемещения каретки чтения страницы файла
                            oldtext_n = CapsStr.Length
                            '-------------------------------------------------------
                            '  теперь меняем тип в строке, в которой ищем
                            If CheckBox1.Checked = True Then
                                str_n = InStr(1, CapsStr, vbCrLf + "Type=")
                                If str_n > 0 Then
                                    Dim str_n1 As Integer
                                    str_n1 = InStr(str_n + 3, CapsStr, vbCrLf)
                                    Dim str_type As String
                                    str_type = CapsStr.Substring(str_n + 1, str_n1 - str_n - 2)

                                    Dim addtext As String
                                    ' Example: old line "Type=0x4e" and TextBox13 "0x01" give the
                                    ' added line ";Type=0x4e -> 0x01".
                                    addtext = ";" & str_type & " -> " & TextBox13.Text & vbCrLf
                                    n_start = addtext.Length
                                    CapsStr = Replace(CapsStr, str_type, "Type=" & TextBox13.Text)
                                    '  записываем в строку, из которой берем символы для перевода
                                    FileText = FileText.Remove(block_start - 1, oldtext_n)
                                    FileText = FileText.Insert(block_start - 1, addtext + CapsStr)
                                End If
                            End If

                            '----------------------
                            PolygonenCount = PolygonenCount + 1
                        End If
                    End If
                    DataFlag = 0
                    ' Cleared after each polygon pass so the next block's Remove uses only the
                    ' length that block stored.
                    oldtext_n = 0
                End If
                search_start = block_start + 2 + n_start
                n_start = 0
            Loop
            block_start = 1
            n3 = 1
            search_start = 1
        End If
        ProgressBar1.Value = 5
        If LineCount = Nothing Then
            LineCount = 0
        End If
        If PolygonenCount = Nothing Then
            PolygonenCount = 0
        End If

        ' razdel and PolygonenText hold the "found N blocks" lines for the log and the final
        ' message; each stays empty when its kind of block was not scanned.
        If CheckBox5.Checked Then
            razdel = "Найдено " & LineCount & " блоков линий!" & vbCrLf
        End If
        If CheckBox6.Checked Then
            PolygonenText = "Найдено " & PolygonenCount & " блоков полигонов!" & vbCrLf
        End If

        ' The log header names the source file and the run time, gives the counts, and adds fixed
        ' warnings about grouped lines and polygons.
        LogText = "Обработан файл " & mpfile & vbCrLf & "Дата обработки " & Date.Now & vbCrLf & razdel & PolygonenText & "Сдвоенные (сгруппированные) линии вызывают ошибку при компиляции в cGPSMapper до версии 0.93" & vbCrLf & "Сдвоенные (сгруппированные) полигоны могут неправильно прорисовываться в навигаторах" & vbCrLf & "!ВНИМАНИЕ! Не все сгруппированные полигоны являются не правильными, проверяйте!" & vbCrLf & vbCrLf & vbCrLf

        'запись в файл
        ProgressBar1.Value = 6

        If CheckBox1.Checked Then
            System.Windows.Forms.Application.DoEvents()
            Label18.Text = "Сохраняем карту..."
            Label18.Refresh()
            ' False means overwrite, so the target gets the edited text in full.
            My.Computer.FileSystem.WriteAllText(Me.TextBox9.Text, FileText, False, Encoding.Default)
            ProgressBar1.Value = 7
        End If


        ' Always true here because of the check at the start; the log is the header followed by
        ' every collected block, each followed by a blank line.
        If CheckBox5.Checked Or CheckBox6.Checked Then
            System.Windows.Forms.Application.DoEvents()
            Label18.Text = "Сохраняем логфайл..."
            Label18.Refresh()
            My.Computer.FileSystem.WriteAllText(logfile, LogText & PolyLineText, False, Encoding.Default)
            ProgressBar1.Value = 8
        End If

        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()
        Label18.Text = "Работа завершена!"
        Label18.Refresh()
        time2 = DateTime.Now
        ProgressBar1.Value = 10
        If CheckBox5.Checked Or CheckBox6.Checked Then
            ' The message shows the counts and the result of rengtime for the start and end times.
            MsgBox("        Завершено " & vbCrLf + razdel + PolygonenText + "Время обработки " & rengtime(time1, time2))
        End If
        ' The bar and label are cleared so the next run starts from an empty display.
        ProgressBar1.Value = 0
        Label18.Text = " "
        Label18.Refresh()

    End Sub


    ''' <summary>
    ''' Has no Handles clause and an empty body.
    ''' </summary>
    Private Sub ToolStripProgressBar1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    '==============================================================
    'перевод кодировки
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' The dialog's result is not checked, so TextBox3 gets the dialog's FileName as it stands.
        OpenFileDialog1.Filter = "MP files (*.mp)|*.mp|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        OpenFileDialog1.ShowDialog()
        Me.TextBox3.Text = OpenFileDialog1.FileName

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        SaveFileDialog1.Filter = "MP files (*.mp)|*.mp|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        SaveFileDialog1.ShowDialog()
        ' Replace is case-sensitive and replaces every ".mp" in the path: "D:\maps\city.mp"
        ' becomes "D:\maps\city_CAPS.mp", while a name ending in ".MP" is kept unchanged.
        Me.TextBox4.Text = Replace(SaveFileDialog1.FileName, ".mp", "_CAPS.mp")
        ' Choosing a target enables the upper-case stage, so the flag and its path are set
        ' together.
        If Not Me.CheckBox2.Checked Then
            Me.CheckBox2.Checked = True
        End If
        ' Paths for the UA-EN and translit stages are derived from the same chosen name, but only
        ' for stages already enabled.
        If Me.CheckBox3.Checked Then
            Me.TextBox5.Text = Replace(SaveFileDialog1.FileName, ".mp", "_UA-EN.mp")
        End If
        If Me.CheckBox4.Checked Then
            Me.TextBox6.Text = Replace(SaveFileDialog1.FileName, ".mp", "_Translit.mp")
        End If

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        SaveFileDialog1.Filter = "MP files (*.mp)|*.mp|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        SaveFileDialog1.ShowDialog()
        ' Same derivation with the suffix "_UA-EN.mp"; choosing it also enables CheckBox3.
        Me.TextBox5.Text = Replace(SaveFileDialog1.FileName, ".mp", "_UA-EN.mp")
        If Not Me.CheckBox3.Checked Then
            Me.CheckBox3.Checked = True
        End If
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        SaveFileDialog1.Filter = "MP files (*.mp)|*.mp|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        SaveFileDialog1.ShowDialog()
        ' Same derivation with the suffix "_Translit.mp"; choosing it also enables CheckBox4.
        Me.TextBox6.Text = Replace(SaveFileDialog1.FileName, ".mp", "_Translit.mp")
        If Not Me.CheckBox4.Checked Then
            Me.CheckBox4.Checked = True
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' The source is required; each output path is required only when its stage is enabled.
        If Me.TextBox3.Text = "" Then
            MsgBox("Укажите путь к файлу mp!")
            Exit Sub
        End If

        If Me.CheckBox2.Checked AndAlso Me.TextBox4.Text = "" Then
            MsgBox("Укажите путь для сохранения файла!")
            Exit Sub
        End If
        If Me.CheckBox3.Checked AndAlso Me.TextBox5.Text = "" Then
            MsgBox("Укажите путь для сохранения файла!")
            Exit Sub
        End If
        If Me.CheckBox4.Checked AndAlso Me.TextBox6.Text = "" Then
            MsgBox("Укажите путь для сохранения файла!")
            Exit Sub
        End If

        Dim time1 As DateTime = DateTime.Now

        Me.Cursor = Cursors.WaitCursor


        '-- считывание файла
        Dim FileText As String
        Dim FileText_ar() As String
        Dim FileText_txt As String
        FileText_txt = ""
        Dim FileText_txt_caps As String
        FileText_txt_caps = ""
        Dim time2 As DateTime
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = 10
        ProgressBar1.Value = 1

        Label18.Refresh()
        Label18.Text = "Считываем файл..."
        FileText = My.Computer.FileSystem.ReadAllText(Me.TextBox3.Text, Encoding.Default)
        FileText_ar = Split(My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\perevod.cfg", Encoding.Default), vbCrLf)
        ProgressBar1.Value = 2
        Dim ist_perev As Integer
        ' The bar already stands at 2 after reading; each stage adds 1 after processing and 1
        ' after saving.
        ist_perev = 2
        If Me.CheckBox2.Checked Then
            'перевод в верхний регистр
            System.Windows.Forms.Application.DoEvents()
            Label18.Refresh()
            Label18.Text = "Начали перевод в ВЕРХНИЙ регистр"
            Dim MyStringBuilder As New StringBuilder(FileText)
            Dim str_array_start() As String
            Dim str_array_end() As String
            ' The key prefix is removed and the rest is split on commas, so the two arrays pair up
            ' by index: entry i of the first list is replaced by entry i of the second.
            str_array_start = Split(FileText_ar(0).Replace("uaruLow=", ""), ",")
            str_array_end = Split(FileText_ar(1).Replace("uaruCap=", ""), ",")
            Dim i As Integer
            ' 37 pairs are applied, so both lists need at least 37 entries or an
            ' IndexOutOfRangeException is thrown. Replacements run in order, so a later pair also
            ' sees text produced by earlier ones.
            For i = 0 To 36
                ' StringBuilder.Replace is ordinal, replaces every occurrence and returns the same
                ' builder.
                MyStringBuilder = MyStringBuilder.Replace(str_array_start(i), str_array_end(i))
            Next
            FileText = MyStringBuilder.ToString()
            ist_perev = ist_perev + 1
            ProgressBar1.Value = ist_perev
            System.Windows.Forms.Application.DoEvents()
            Label18.Refresh()
            Label18.Text = "Сохраняем перевод в ВЕРХНИЙ регистр в файл..."
            '---запись в файл
            My.Computer.FileSystem.WriteAllText(Me.TextBox4.Text, FileText, False, Encoding.Default)
            ist_perev = ist_perev + 1
            ProgressBar1.Value = ist_perev
        End If


        '-- запись обработанного в файл txt, перевод UA_EN
        If Me.CheckBox3.Checked And Me.RadioButton5.Checked Then
            System.Windows.Forms.Application.DoEvents()
            Label18.Refresh()
            Label18.Text = "Начали перевод UA-EN"
            Dim MyStringBuilder As New StringBuilder(FileText)
            Dim str_array_start() As String
            Dim str_array_end() As String
            str_array_start = Split(FileText_ar(2).Replace("ua=", ""), ",")
            str_array_end = Split(FileText_ar(3).Replace("en=", ""), ",")
            Dim i As Integer
            ' Eight ua/en pairs are applied, so both lists need at least eight entries.
            For i = 0 To 7
                MyStringBuilder = MyStringBuilder.Replace(str_array_start(i), str_array_end(i))
            Next
            FileText = MyStringBuilder.ToString()
            ist_perev = ist_perev + 1
            ProgressBar1.Value = ist_perev
            System.Windows.Forms.Application.DoEvents()
            Label18.Refresh()
            Label18.Text = "Сохраняем UA-EN в файл..."
            My.Computer.FileSystem.WriteAllText(Me.TextBox5.Text, FileText, False, Encoding.Default)
            ist_perev = ist_perev + 1
            ProgressBar1.Value = ist_perev
        End If
        If Me.CheckBox4.Checked Then
            System.Windows.Forms.Application.DoEvents()
            Label18.Text = "Переводим в Translit..."
            Label18.Refresh()
            Dim MyStringBuilder As New StringBuilder(FileText)
            ' The second argument is 1 for RadioButton5 and 2 for RadioButton4, and the third is 1
            ' when the upper-case stage is enabled. Each call starts from the text that entered
            ' this stage, so if more than one condition matched, only the last result would
            ' remain.
            If Me.RadioButton5.Checked And Me.CheckBox2.Checked = False Then
                FileText = all_toTransl(MyStringBuilder.ToString(), 1, 0, FileText_ar)
                ist_perev = ist_perev + 1
                ProgressBar1.Value = ist_perev
            End If
            If Me.RadioButton4.Checked And Me.CheckBox2.Checked = False Then
                FileText = all_toTransl(MyStringBuilder.ToString(), 2, 0, FileText_ar)
                ist_perev = ist_perev + 1
                ProgressBar1.Value = ist_perev
            End If
            If Me.RadioButton5.Checked And Me.CheckBox2.Checked = True Then
                FileText = all_toTransl(MyStringBuilder.ToString(), 1, 1, FileText_ar)
                ist_perev = ist_perev + 1
                ProgressBar1.Value = ist_perev
            End If
            If Me.RadioButton4.Checked And Me.CheckBox2.Checked = True Then
                FileText = all_toTransl(MyStringBuilder.ToString(), 2, 1, FileText_ar)
                ist_perev = ist_perev + 1
                ProgressBar1.Value = ist_perev
            End If

            System.Windows.Forms.Application.DoEvents()
            Label18.Text = "Сохраняем в файл..."
            Label18.Refresh()
            ' The translit file is written even when no all_toTransl call matched; FileText then
            ' holds the text that entered this stage.
            My.Computer.FileSystem.WriteAllText(Me.TextBox6.Text, FileText, False, Encoding.Default)
            ist_perev = ist_perev + 1
            ProgressBar1.Value = ist_perev
        End If
        ProgressBar1.Value = 10
        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()
        Label18.Text = "Работа завершена!"
        Label18.Refresh()
        time2 = DateTime.Now
        ' The completion message shows rengtime's result for the start and end times.
        MsgBox("        ЗАВЕРШИЛИ!        " & vbCrLf & "Время обработки " & rengtime(time1, time2))
        ProgressBar1.Value = 0
        Label18.Text = " "
        Label18.Refresh()

    End Sub
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        OpenFileDialog1.Filter = "MP files (*.mp)|*.mp|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        OpenFileDialog1.ShowDialog()
        ' TextBox8 gets the chosen input; for "C:\maps\a.mp" the output box gets
        ' "C:\maps\a_ConvTYP.mp", and an empty FileName gives just "_ConvTYP.mp".
        Me.TextBox8.Text = OpenFileDialog1.FileName
        ' The output name is the input's name without its extension plus _ConvTYP.mp, so it never
        ' is the input itself.
        Me.TextBox7.Text = System.IO.Path.ChangeExtension(OpenFileDialog1.FileName, Nothing) & "_ConvTYP.mp"

    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        SaveFileDialog1.Filter = "MP files (*.mp)|*.mp|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        SaveFileDialog1.ShowDialog()
        ' Unlike Button13, this uses Replace, so a chosen name without ".mp" is kept as chosen and
        ' gets no suffix.
        Me.TextBox7.Text = Replace(SaveFileDialog1.FileName, ".mp", "_ConvTYP.mp")

    End Sub

End Class
