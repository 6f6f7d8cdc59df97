' Applies a line-based rule config to a text map file made of sections such as [POLYLINE],
' [POLYGON] and [POI] that close with [END], and also wires up the path-picking and option
' controls. Button11_Click reads the map named in TextBox8 and the config named in TextBox23 into
' memory, then applies each config entry in turn to the one string MainFile: retyping, swapping
' lines and polygons, deleting blocks, or stripping Nod and RouteParam lines. It writes the result
' to TextBox7 and reports per-rule counts. The other handlers only fill text boxes from dialogs,
' show tooltips and toggle inputs.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Button14 is enabled only while CheckBox1 is checked; CheckBox1_CheckedChanged keeps that in
    ''' step.
    ''' </summary>
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' Only the output (TextBox7) and input (TextBox8) paths are checked, and the handler
        ' leaves before the cursor or progress bar change.
        If TextBox7.Text = "" Or TextBox8.Text = "" Then
            MsgBox("Укажите путь для сохранения файла!")
            Exit Sub
        End If

        Dim dtbegin As DateTime = DateTime.Now

        Me.Cursor = Cursors.WaitCursor


        ' Every counter except cont counts config entries handled, not map blocks changed; cont
        ' drives the progress bar.
        Dim cont, poisRetyped, linesRetyped, polygonsRetyped, linesToPolygons, lineTypesDeleted, polygonTypesDeleted, poiTypesDeleted, polygonsToLines, nods As Integer
        Dim i3 As Integer
        cont = 0
        linesRetyped = 0
        polygonsRetyped = 0
        poisRetyped = 0
        lineTypesDeleted = 0
        polygonTypesDeleted = 0
        poiTypesDeleted = 0
        nods = 0
        linesToPolygons = 0
        polygonsToLines = 0

        Dim secarray As New ArrayList
        Dim nodarr As New ArrayList

        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0

        ProgressBar1.Maximum = 10
        ProgressBar1.Value = 1
        Label18.Text = "Считываем файл..."
        Label18.Refresh()
        ' The whole map is held as one string in the default ANSI code page, and it is written
        ' back with the same encoding.
        Dim MainFile As String = My.Computer.FileSystem.ReadAllText(TextBox8.Text, System.Text.Encoding.Default)
        ProgressBar1.Value = 2
        Application.DoEvents()
        Label18.Refresh()

        Label18.Text = "Считываем файл конфига..."

        Dim cfg As String = My.Computer.FileSystem.ReadAllText(TextBox23.Text, System.Text.Encoding.Default)
        ' Split on CRLF only, so config lines must end in CRLF to become separate entries.
        Dim cfg2() As String = Split(cfg, vbCrLf)
        cont = 3
        ProgressBar1.Value = 3


        ' For a 10-line config, Maximum is 14: cont starts at 3, reaches 13 after the loop and 14
        ' after saving.
        ProgressBar1.Maximum = cfg2.Length + 4

        Dim Tag, delidtyp As String
        Tag = ""


        ' Every line of cfg2 is read. The empty string after a final line break is skipped by the
        ' checks below.
        For i3 = 0 To UBound(cfg2) Step 1

            ' InStr returns 1 only when the line starts with ";", so only such lines are skipped
            ' as comments. A ";" later in a line ends the entry when the line is split below.
            If InStr(1, cfg2(i3), ";") <> 1 Then

                ' Headers are found by containment, but Tag keeps the whole trimmed line. A header
                ' line with extra text therefore matches no branch, and entries before any header
                ' have Tag "" and match nothing.
                If InStr(1, cfg2(i3), "[POLYLINE]") > 0 Or InStr(1, cfg2(i3), "[POLYGON]") > 0 Or InStr(1, cfg2(i3), "[POI]") > 0 Or InStr(1, cfg2(i3), "[CHNLIN2POL]") > 0 Or InStr(1, cfg2(i3), "[CHNPOL2LIN]") > 0 Or InStr(1, cfg2(i3), "[DELPOLYLINE]") > 0 Or InStr(1, cfg2(i3), "[DELPOLYGON]") > 0 Or InStr(1, cfg2(i3), "[DELPOI]") > 0 Or InStr(1, cfg2(i3), "[DELROUTE]") > 0 Then
                    Tag = Trim(cfg2(i3))
                Else

                    ' Entries run in config order on the same string, so a later entry sees blocks
                    ' with the header and type given by earlier entries.
                    If Tag = "[POLYLINE]" Or Tag = "[POLYGON]" Or Tag = "[POI]" Then
                        Application.DoEvents()
                        Label18.Refresh()
                        Label18.Text = "Меняем типы..."
                        Dim numb As String() = Split(cfg2(i3), ";")
                        ' For "0x4=0x46;road", numb(0) is "0x4=0x46" and knob is {"0x4","0x46"};
                        ' an entry needs "=" since knob(1) is read.
                        Dim knob As String() = Split(Trim(numb(0)), "=")
                        ' Replacements match only where the header is directly followed by its
                        ' whole Type line, so Type=0x4 does not hit Type=0x46. linesRetyped, polygonsRetyped and
                        ' poisRetyped count config entries applied, not objects changed.
                        If Tag = "[POLYLINE]" And knob(0) <> "" Then
                            ' Replace uses binary compare here, so "Type=0x4a" and "Type=0x4A" are
                            ' different types.
                            MainFile = Replace(MainFile, "[POLYLINE]" & vbCrLf & "Type=" & Trim(knob(0)) & vbCrLf, "[POLYLINE]" & vbCrLf & "Type=" & Trim(knob(1)) & vbCrLf)
                            linesRetyped = linesRetyped + 1
                        End If

                        If Tag = "[POLYGON]" And knob(0) <> "" Then
                            MainFile = Replace(MainFile, "[POLYGON]" & vbCrLf & "Type=" & Trim(knob(0)) & vbCrLf, "[POLYGON]" & vbCrLf & "Type=" & Trim(knob(1)) & vbCrLf)
                            polygonsRetyped = polygonsRetyped + 1
                        End If

                        If Tag = "[POI]" And knob(0) <> "" Then
                            MainFile = Replace(MainFile, "[POI]" & vbCrLf & "Type=" & Trim(knob(0)) & vbCrLf, "[POI]" & vbCrLf & "Type=" & Trim(knob(1)) & vbCrLf)
                            poisRetyped = poisRetyped + 1
                        End If

                    End If

                    If Tag = "[CHNLIN2POL]" Or Tag = "[CHNPOL2LIN]" Then
                        Application.DoEvents()
                        Label18.Refresh()
                        Label18.Text = "Меняем полигоны и линии..."

                        Dim konc As String() = Split(cfg2(i3), ";")
                        Dim knob As String() = Split(Trim(konc(0)), "=")

                        If Tag = "[CHNLIN2POL]" And knob(0) <> "" Then
                            MainFile = MainFile.Replace("[POLYLINE]" & vbCrLf & "Type=" & Trim(knob(0)) & vbCrLf, "[POLYGON]" & vbCrLf & "Type=" & Trim(knob(1)) & vbCrLf)
                            linesToPolygons = linesToPolygons + 1
                        End If

                        If Tag = "[CHNPOL2LIN]" And knob(0) <> "" Then

                            Dim gen As Integer = 1
                            Dim startPos As Integer = 1
                            Dim endPos As Integer = 1
                            Dim len1 As Integer = 0
                            Dim sec As String = ""

                            ' InStr is 1-based; gen is where each search for the next matching
                            ' polygon header starts, and "[END]" is looked for from that header
                            ' onward.
                            While startPos > 0 And endPos > 0
                                If endPos > 0 Then startPos = InStr(gen, MainFile, "[POLYGON]" & vbCrLf & "Type=" & Trim(knob(0)) & vbCrLf)
                                If startPos > 0 Then endPos = InStr(startPos, MainFile, "[END]")


                                If startPos > 0 And endPos > 0 Then
                                    ' startPos - 1 turns the 1-based position into a Substring
                                    ' index; the extra 5 keeps the "[END]" marker in sec.
                                    sec = MainFile.Substring(startPos - 1, endPos - startPos + 5)
                                    len1 = sec.Length
                                    Dim dat1, str, datstr As String
                                    dat1 = ""
                                    str = ""
                                    datstr = ""
                                    Dim stst() As String = sec.Split(vbCrLf)
                                    Dim cc As String = ""
                                    For Each cc In stst
                                        ' Only the first line with "Data" past its first character
                                        ' is rewritten; Exit For leaves the rest of the block
                                        ' untouched.
                                        If cc.IndexOf("Data") > 0 Then
                                            str = cc
                                            Dim tmp1() As String = cc.Split("=")
                                            Dim tmp2() As String = tmp1(1).Split(")")
                                            datstr = Replace(tmp2(0), "(", "", 1)
                                            ' For "Data0=(1,2),(3,4)", tmp2 is
                                            ' {"(1,2",",(3,4",""}, datstr is "1,2" and dat1 is
                                            ' "Data0=(1,2),(3,4),(1,2)": the first point is
                                            ' appended to close the ring as a line.
                                            dat1 = tmp1(0) + "=" + Join(tmp2, ")") + ",(" + datstr + ")"
                                            sec = sec.Replace(str, dat1)
                                            ' The header swap happens only inside sec,
                                            ' case-insensitively, and only when a Data line was
                                            ' found; a block without one stays a polygon.
                                            sec = Replace(sec, "[POLYGON]" & vbCrLf & "Type=" & Trim(knob(0)) & vbCrLf, "[POLYLINE]" & vbCrLf & "Type=" & Trim(knob(1)) & vbCrLf, 1, -1, CompareMethod.Text)
                                            Exit For
                                        End If
                                    Next
                                    ' The block is replaced by removing its old length and
                                    ' inserting sec, so text after it shifts, but gen is computed
                                    ' from startPos, which does not move.
                                    MainFile = MainFile.Remove(startPos - 1, len1)
                                    MainFile = MainFile.Insert(startPos - 1, sec)

                                End If
                                ' The next search begins two characters past this block's start. A
                                ' converted block no longer matches, and an unconverted one is
                                ' passed over.
                                gen = startPos + 2
                            End While

                            polygonsToLines = polygonsToLines + 1
                        End If
                    End If

                    If Tag = "[DELPOLYLINE]" Or Tag = "[DELPOLYGON]" Or Tag = "[DELPOI]" Then
                        Application.DoEvents()
                        Label18.Refresh()
                        Label18.Text = "Удаляем блоки..."
                        Dim numb As String() = Split(cfg2(i3), ";")
                        ' delidtyp is the type text before any ";", trimmed; empty lines give ""
                        ' and are skipped.
                        delidtyp = Trim(numb(0))
                        If Tag = "[DELPOLYLINE]" And delidtyp <> "" Then

                            ' DeleteTags receives the header and whole Type line and "[END]" as the
                            ' block end markers.
                            MainFile = DeleteTags(MainFile, "[POLYLINE]" & vbCrLf & "Type=" & Trim(delidtyp) & vbCrLf, "[END]")
                            lineTypesDeleted = lineTypesDeleted + 1
                        End If

                        If Tag = "[DELPOLYGON]" And delidtyp <> "" Then

                            MainFile = DeleteTags(MainFile, "[POLYGON]" & vbCrLf & "Type=" & Trim(delidtyp) & vbCrLf, "[END]")
                            polygonTypesDeleted = polygonTypesDeleted + 1
                        End If


                        If Tag = "[DELPOI]" And delidtyp <> "" Then

                            MainFile = DeleteTags(MainFile, "[POI]" & vbCrLf & "Type=" & Trim(delidtyp) & vbCrLf, "[END]")
                            poiTypesDeleted = poiTypesDeleted + 1
                        End If

                    End If

                    If Tag = "[DELROUTE]" Then


                        Dim numb As String() = Split(cfg2(i3), ";")
                        delidtyp = Trim(numb(0))
                        If Tag = "[DELROUTE]" And delidtyp <> "" Then

                            Dim start1 As Integer = 1
                            Dim end1 As Integer = 1
                            Dim b1 As String = ""
                            Dim nodd As String = ""
                            Application.DoEvents()
                            Label18.Refresh()
                            Label18.Text = "Ищем линии с узлами..."
                            ' IndexOf is 0-based here, unlike the InStr loop above. All matching
                            ' blocks of this entry are collected first, and MainFile is only changed
                            ' after they have all been cleaned.
                            secarray.Clear()
                            nodarr.Clear()
                            While start1 > 0 And end1 > 0
                                ' IndexOf is 0-based and starts at start1 + 1, so the first search
                                ' starts at index 2. The loop ends when IndexOf returns -1.
                                If end1 > 0 Then start1 = MainFile.IndexOf("[POLYLINE]" & vbCrLf & "Type=" & Trim(delidtyp) & vbCrLf, start1 + 1)
                                If start1 > 0 Then
                                    end1 = MainFile.IndexOf("[END]", start1 + 1)
                                    ' Each stored block runs from its header through "[END]" and
                                    ' is the exact text later searched for in MainFile.
                                    secarray.Add(MainFile.Substring(start1, end1 - start1 + 5))
                                End If
                            End While


                            Application.DoEvents()
                            Label18.Refresh()
                            Label18.Text = "Удаляем узлы..."
                            Dim block As String = ""
                            For Each block In secarray

                                start1 = 1
                                end1 = 1
                                While start1 > 0 And end1 > 0
                                    ' Every line starting with "Nod" is removed, together with the
                                    ' CRLF before it. The loop repeats until none is left in the block.
                                    If end1 > 0 Then start1 = block.IndexOf(vbCrLf & "Nod")
                                    If start1 > 0 Then
                                        ' For "...\r\nNod1=0,5,0\r\nData0=...", start1 is at the
                                        ' CR before Nod1 and end1 at the CR before Data0, so
                                        ' "\r\nNod1=0,5,0" is removed and "\r\nData0=" stays.
                                        end1 = block.IndexOf(vbCrLf, start1 + 1)

                                        block = block.Remove(start1, end1 - start1)
                                    End If
                                End While

                                start1 = 1
                                end1 = 1
                                ' Only the first RouteParam line is removed; the +2 also takes its
                                ' trailing CRLF.
                                If end1 > 0 Then start1 = block.IndexOf("RouteParam=")
                                If start1 > 0 Then
                                    end1 = block.IndexOf(vbCrLf, start1 + 1)
                                    block = block.Remove(start1, end1 - start1 + 2)
                                End If

                                ' nodarr is filled in the same order as secarray, so equal indexes
                                ' pair each original block with its cleaned text.
                                nodarr.Add(block)

                            Next


                            Dim arr1 As Integer = 0
                            For Each ps As String In secarray
                                ' String.Replace changes every occurrence of the original text, so
                                ' identical blocks are all cleaned by one pass.
                                MainFile = MainFile.Replace(ps, nodarr(arr1))
                                arr1 = arr1 + 1
                            Next

                            nods = nods + 1
                        End If

                    End If


                End If
            End If


            ' Every config line advances the bar, including comments and lines the section
            ' branches ignore.
            cont = cont + 1
            ProgressBar1.Value = cont
        Next

        Application.DoEvents()
        Label18.Text = "Сохраняем в файл..."
        Label18.Refresh()
        ' Append is False, so an existing output file is overwritten rather than extended.
        My.Computer.FileSystem.WriteAllText(TextBox7.Text, MainFile, False, System.Text.Encoding.Default)
        cont = cont + 1
        ProgressBar1.Value = cont

        Me.Cursor = Cursors.Default

        Application.DoEvents()
        Label18.Text = "Работа завершена!"
        Label18.Refresh()
        Dim dtend As DateTime = DateTime.Now


        ' The time line shows whatever rengtime returns for the start and end timestamps.
        MsgBox("          ЗАВЕРШИЛИ!" & vbCrLf & vbCrLf & "Заменено линий - " & linesRetyped & vbCrLf & "Заменено полигонов - " & polygonsRetyped & vbCrLf & "Заменено POI - " & poisRetyped & vbCrLf & vbCrLf & "Заменено линий на пол - " & linesToPolygons & vbCrLf & "Заменено полиг на лин - " & polygonsToLines & vbCrLf & vbCrLf & "Удалено типов линий - " & lineTypesDeleted & vbCrLf & "Удалено типов полигонов - " & polygonTypesDeleted & vbCrLf & "Удалено типов POI - " & poiTypesDeleted & vbCrLf & vbCrLf & "Убраны ноды в типах линий - " & nods & vbCrLf & vbCrLf & "Время обработки " & rengtime(dtbegin, dtend))
        ' The bar and label are reset only after the message box is closed.
        ProgressBar1.Value = 0
        Label18.Text = " "
        Label18.Refresh()

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' The three text boxes and Button14 are enabled exactly when CheckBox1 is checked.
        If CheckBox1.Checked = False Then
            TextBox9.Enabled = False
            TextBox12.Enabled = False
            TextBox13.Enabled = False
            Button14.Enabled = False
        Else
            TextBox9.Enabled = True
            TextBox12.Enabled = True
            TextBox13.Enabled = True
            Button14.Enabled = True
        End If

    End Sub


    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        SaveFileDialog1.Filter = "MP files (*.mp)|*.mp|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        SaveFileDialog1.ShowDialog()
        ' Every ".mp" in the chosen path gets "_BAD" inserted, so "city.mp" becomes "city_BAD.mp",
        ' and a ".txt" name stays unchanged. A cancelled dialog keeps its previous FileName.
        TextBox9.Text = Replace(SaveFileDialog1.FileName, ".mp", "_BAD.mp")
    End Sub

    Private Sub CheckBox1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.MouseHover
        ' The tooltip is shown at the checkbox on each hover event.
        ToolTip1.Show("Отмечает на карте сдвоенные линии и полигоны," & vbCrLf & "результат записывается в отдельный файл карты", CheckBox1)
    End Sub

    Private Sub CheckBox6_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox6.MouseHover
        ToolTip1.Show("!ВНИМАНИЕ!" & vbCrLf & "Не все сгруппированные полигоны являются не правильными, проверяйте!", CheckBox6)
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        FolderBrowserDialog1.ShowDialog()
        ' The dialog result is not checked, so cancelling copies whatever SelectedPath already
        ' holds.
        TextBox10.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        OpenFileDialog1.Filter = "GPX files (*.gpx)|*.gpx|All files (*.*)|*.*"
        OpenFileDialog1.ShowDialog()
        ' As with the folder picker, a cancelled dialog still copies the current FileName.
        TextBox11.Text = OpenFileDialog1.FileName
    End Sub
End Class
