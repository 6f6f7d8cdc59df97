' Holds the form's layer tool and its wpt-to-POI tool, plus their file pickers, option toggles and
' some string helpers. The layer tool (Button22) reads a map and a config into strings and moves
' every block's geometry to Data0. It then applies the config's per-type rule lines, which add
' EndLevel and move Data0 to a higher DataN. The waypoint tool (Button30) turns wpt lines into
' [POI] blocks and appends them to a map; both tools read and write whole files with
' System.Text.Encoding.Default and report progress through ProgressBar1 and Label18. The picker
' handlers share OpenFileDialog1 and SaveFileDialog1 and only fill the path text boxes that the
' run handlers read; DeleteTags, delnods and the two transliteration functions work only on their
' string arguments.
Imports System.Text.RegularExpressions

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared here so CheckBox9_CheckedChanged can enable or disable it together with TextBox10.
    ''' </summary>
    Friend WithEvents Button16 As System.Windows.Forms.Button

    ' утилита Слои
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        ' All three paths are required: TextBox15 is the source map, TextBox16 the config and
        ' TextBox14 the output. Only emptiness is checked.
        If TextBox14.Text = "" Or TextBox15.Text = "" Or TextBox16.Text = "" Then
            MsgBox("Укажите все пути к файлам!")
        Else
            Dim time1 As DateTime = DateTime.Now
            Me.Cursor = Cursors.WaitCursor
            Dim strs() As String
            Dim strs1() As String
            Dim intstrs() As String
            Dim mapgps As String
            Dim proba As String
            Dim zamena As String
            Dim konfig As String
            Dim plugroup1 As String = ""
            Dim time2 As DateTime
            Dim i As Integer


            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0
            ' Seven progress steps: five increments during the run, then a jump to 7 at the end
            ' and a reset to 0 after the message box.
            ProgressBar1.Maximum = 7
            i = 1
            ProgressBar1.Value = i
            Label18.Text = "Считываем файл карты..."
            Label18.Refresh()
            ' The whole map is held in one string; every later step edits this string, and it is
            ' written out only at the end.
            mapgps = My.Computer.FileSystem.ReadAllText(TextBox15.Text, System.Text.Encoding.Default)
            i = i + 1
            ProgressBar1.Value = i
            Label18.Text = "Считываем файл конфига..."
            Label18.Refresh()
            konfig = My.Computer.FileSystem.ReadAllText(TextBox16.Text, System.Text.Encoding.Default)
            ' Config lines are kept in strs for the rule loop; konfig itself is still needed for
            ' the Level/Zoom copy and is cleared once that is done.
            strs = Split(konfig, vbCrLf)
            i = i + 1
            ProgressBar1.Value = i
            Application.DoEvents()
            Label18.Refresh()

            Label18.Text = "Смещаем блоки на 0 слой..."
            ' Any line that starts with a DataN= key, e.g. "Data2=(...)", becomes "Data0=(...)",
            ' so all geometry starts on level 0 before the rules move it. The CRLF in the pattern
            ' ties the match to line starts.
            mapgps = System.Text.RegularExpressions.Regex.Replace(mapgps, vbCrLf & "Data(\d*)=", vbCrLf & "Data0=")
            ' Removes every existing EndLevel=N line together with its line break, so the only
            ' EndLevel values left are the ones the rules insert below.
            mapgps = System.Text.RegularExpressions.Regex.Replace(mapgps, "EndLevel=(\d*)" & vbCrLf & "", "")
            If CheckBox19.Checked = True Then
                Dim lvlzoom As String
                ' With Singleline the greedy (.*) spans lines, so the match runs from the first
                ' line starting with Level to the last ZoomN=M in the config, taking that whole
                ' header block as one string; only the first match is used.
                lvlzoom = System.Text.RegularExpressions.Regex.Match(konfig, vbCrLf & "Level(.*)Zoom(\d*)=(\d*)", RegexOptions.Singleline).ToString
                ' Strips inline comments: each " ;" through the last non-CR/LF character of its
                ' line is deleted and the line break stays, so the copied block carries only keys
                ' and values.
                lvlzoom = System.Text.RegularExpressions.Regex.Replace(lvlzoom, " ;.*[^\r\n]", "")
                ' The same kind of span in the map, which must be followed by a line break, is
                ' replaced by the cleaned config block; both begin with CRLF, so the surrounding
                ' line structure is kept.
                mapgps = System.Text.RegularExpressions.Regex.Replace(mapgps, vbCrLf & "Level(.*)Zoom(\d*)=(\d*)" & vbCrLf, lvlzoom & vbCrLf, RegexOptions.Singleline)
            End If
            konfig = ""
            i = i + 1
            ProgressBar1.Value = i
            Application.DoEvents()
            Label18.Refresh()

            Label18.Text = "Разносим слои..."
            Application.DoEvents()
            Label18.Refresh()
            Label18.Text = "Разносим слои..."
            Dim stroka As String = ""
            ' Each config line is either a section header or, inside a [POLYLINE], [POLYGON] or
            ' [POI] section, a rule "Type,From,To ; comment". plugroup1 keeps the last of these
            ' headers seen, so a rule applies to the block kind of the section it follows.
            For Each stroka In strs
                Dim a As Integer = 1
                Dim b As Integer = 1
                ' Lines whose character at index 1 is ';' are passed over.
                If stroka.IndexOf(";") <> 1 Then
                    If InStr(1, stroka, "[POLYLINE]") > 0 Or InStr(1, stroka, "[POLYGON]") > 0 Or InStr(1, stroka, "[POI]") > 0 Then
                        plugroup1 = Trim(stroka)
                    ElseIf plugroup1 = "[POLYLINE]" Or plugroup1 = "[POLYGON]" Or plugroup1 = "[POI]" Then
                        ' Text after the first ';' is dropped and the rest is split on commas:
                        ' strs1(0) is the Type value, strs1(1) the From level and strs1(2) the To
                        ' level used for EndLevel.
                        intstrs = Split(stroka, ";")
                        strs1 = Split(Trim(intstrs(0)), ",")
                        ' Blank lines give an empty first field and are skipped.
                        If strs1(0) <> "" Then


                            ' From = 0 with To > 0 keeps the object on level 0 and only adds
                            ' EndLevel=To. String.Replace inserts it after the header and Type
                            ' line of every matching block at once, e.g. rule "0x0016,0,2" appends
                            ' "EndLevel=2" plus CRLF after "[POLYLINE]", CRLF, "Type=0x0016",
                            ' CRLF. The trimmed Type text must match the map exactly.
                            If plugroup1 = "[POLYLINE]" And (Trim(strs1(0)) <> "") And (Trim(strs1(1)) = 0) And (CInt(Trim(strs1(2))) > 0) Then
                                mapgps = mapgps.Replace("[POLYLINE]" & vbCrLf & "Type=" & Trim(strs1(0)) & vbCrLf, "[POLYLINE]" & vbCrLf & "Type=" & Trim(strs1(0)) & vbCrLf & "EndLevel=" & Trim(strs1(2)) & vbCrLf)
                            End If

                            ' Same EndLevel-only insertion for [POLYGON] sections; the [POI] test
                            ' below works the same way.
                            If plugroup1 = "[POLYGON]" And (Trim(strs1(0)) <> "") And (CInt(Trim(strs1(1))) = 0) And (CInt(Trim(strs1(2))) > 0) Then
                                mapgps = mapgps.Replace("[POLYGON]" & vbCrLf & "Type=" & Trim(strs1(0)) & vbCrLf, "[POLYGON]" & vbCrLf & "Type=" & Trim(strs1(0)) & vbCrLf & "EndLevel=" & Trim(strs1(2)) & vbCrLf)
                            End If

                            If plugroup1 = "[POI]" And (Trim(strs1(0)) <> "") And (CInt(Trim(strs1(1))) = 0) And (CInt(Trim(strs1(2))) > 0) Then
                                mapgps = mapgps.Replace("[POI]" & vbCrLf & "Type=" & Trim(strs1(0)) & vbCrLf, "[POI]" & vbCrLf & "Type=" & Trim(strs1(0)) & vbCrLf & "EndLevel=" & Trim(strs1(2)) & vbCrLf)
                            End If

                            ' Разносим по слоям
                            If plugroup1 = "[POLYLINE]" And (Trim(strs1(0)) <> "") And (CInt(Trim(strs1(1))) <> 0) And (CInt(Trim(strs1(2))) >= CInt(Trim(strs1(1)))) Then
                                ' Every block of this type is rewritten, as in the [POLYGON]
                                ' branch below. Rules whose To is below From are skipped, e.g.
                                ' "0x0016,2,1".
                                While a > 0 And b > 0
                                    ' a and b are reset to 1 for each config line. Each search
                                    ' starts at b, the [END] position of the previous block, so a
                                    ' block just rewritten, now longer, is not matched again. The
                                    ' loop ends once no match is found at a positive index.
                                    a = mapgps.IndexOf("[POLYLINE]" & vbCrLf & "Type=" & Trim(strs1(0)) & vbCrLf, b)
                                    If a > 0 Then
                                        b = mapgps.IndexOf("[END]", a)
                                        ' proba is the block text from its header up to, but not
                                        ' including, [END]; e.g. with a = 120 and b = 260 it is
                                        ' the 140 characters between them.
                                        proba = mapgps.Substring(a, b - a)
                                        ' Moves the geometry from Data0 to the From level and adds
                                        ' EndLevel=To, e.g. rule "0x0016,1,3" turns Data0= into
                                        ' Data1= and puts EndLevel=3 after the Type line.
                                        zamena = proba.Replace("Data0=", "Data" & Trim(strs1(1)) & "=")
                                        zamena = zamena.Replace("[POLYLINE]" & vbCrLf & "Type=" & Trim(strs1(0)) & vbCrLf, "[POLYLINE]" & vbCrLf & "Type=" & Trim(strs1(0)) & vbCrLf & "EndLevel=" & Trim(strs1(2)) & vbCrLf)
                                        ' Replace acts on the whole map, so every identical copy
                                        ' of this block text is rewritten, not only the one at a.
                                        mapgps = mapgps.Replace(proba, zamena)
                                    End If
                                End While
                            End If

                            If plugroup1 = "[POLYGON]" And (Trim(strs1(0)) <> "") And (CInt(Trim(strs1(1))) <> 0) And (CInt(Trim(strs1(2))) >= CInt(Trim(strs1(1)))) Then
                                While a > 0 And b > 0
                                    ' Same rewrite loop for [POLYGON] blocks, starting from the a
                                    ' and b values reset for this config line.
                                    a = mapgps.IndexOf("[POLYGON]" & vbCrLf & "Type=" & Trim(strs1(0)) & vbCrLf, b)
                                    If a > 0 Then
                                        b = mapgps.IndexOf("[END]", a)
                                        proba = mapgps.Substring(a, b - a)
                                        zamena = proba.Replace("Data0=", "Data" & Trim(strs1(1)) & "=")
                                        zamena = zamena.Replace("[POLYGON]" & vbCrLf & "Type=" & Trim(strs1(0)) & vbCrLf, "[POLYGON]" & vbCrLf & "Type=" & Trim(strs1(0)) & vbCrLf & "EndLevel=" & Trim(strs1(2)) & vbCrLf)
                                        mapgps = mapgps.Replace(proba, zamena)
                                    End If
                                End While
                            End If

                            If plugroup1 = "[POI]" And (Trim(strs1(0)) <> "") And (CInt(Trim(strs1(1))) <> 0) And (CInt(Trim(strs1(2))) >= CInt(Trim(strs1(1)))) Then
                                While a > 0 And b > 0
                                    ' Same rewrite loop for [POI] blocks.
                                    a = mapgps.IndexOf("[POI]" & vbCrLf & "Type=" & Trim(strs1(0)) & vbCrLf, b)
                                    If a > 0 Then
                                        b = mapgps.IndexOf("[END]", a)
                                        proba = mapgps.Substring(a, b - a)
                                        zamena = proba.Replace("Data0=", "Data" & Trim(strs1(1)) & "=")
                                        zamena = zamena.Replace("[POI]" & vbCrLf & "Type=" & Trim(strs1(0)) & vbCrLf, "[POI]" & vbCrLf & "Type=" & Trim(strs1(0)) & vbCrLf & "EndLevel=" & Trim(strs1(2)) & vbCrLf)
                                        mapgps = mapgps.Replace(proba, zamena)
                                    End If
                                End While
                            End If
                        End If
                    End If
                End If

            Next


            i = i + 1
            ProgressBar1.Value = i
            Application.DoEvents()
            Label18.Text = "Сохраняем в файл..."
            Label18.Refresh()
            ' Overwrites the output file (append = False) with the edited string, in the same
            ' encoding used for reading.
            My.Computer.FileSystem.WriteAllText(TextBox14.Text, mapgps, False, System.Text.Encoding.Default)

            Me.Cursor = Cursors.Default
            i = 7
            ProgressBar1.Value = i
            time2 = DateTime.Now
            Application.DoEvents()
            Label18.Refresh()
            Label18.Text = "Работа завершена!"
            ' rengtime receives the start and end times; its text follows the completion message.
            MsgBox("        Завершено " & vbCrLf & "Время обработки " & rengtime(time1, time2))
            ProgressBar1.Value = 0
        End If
    End Sub

    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        OpenFileDialog1.Filter = "MP files (*.mp)|*.mp|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        ' The dialog result is not consulted; TextBox15 gets OpenFileDialog1.FileName as it stands
        ' after the dialog closes.
        OpenFileDialog1.ShowDialog()
        TextBox15.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        SaveFileDialog1.Filter = "MP files (*.mp)|*.mp|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        SaveFileDialog1.ShowDialog()
        ' VB Replace with Start 1 returns the whole name with each ".mp" changed, e.g.
        ' "C:\maps\city.mp" becomes "C:\maps\city_Layer.mp".
        TextBox14.Text = Replace(SaveFileDialog1.FileName, ".mp", "_Layer.mp", 1)
    End Sub

    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click
        OpenFileDialog1.Filter = "Config files (*.cfg)|*.cfg|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        OpenFileDialog1.ShowDialog()
        ' This config path is what Button22_Click reads for the Level/Zoom block and the rules.
        TextBox16.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        ' The order described here, flattening to level 0 and then assigning levels through
        ' EndLevel, matches the steps in Button22_Click.
        MsgBox("                        Утилита Слои " & vbCrLf & vbCrLf & _
        "Назначение данной утилиты - конфигурация слоев" & vbCrLf & _
        "соответственно прописаным данным в конфиге" & vbCrLf & _
        "в секции [LAYER] и разнесение объектов по слоям" & vbCrLf & _
        "в соответствии с указанными в конфигурационном" & vbCrLf & _
        "файле правилам." & vbCrLf & _
        "Пример конфигурационного файла находится" & vbCrLf & _
        "в каталоге данной программы (layer.cfg)." & vbCrLf & _
        "Утилита сначала сводит все слои на нулевой" & vbCrLf & _
        " слой, а затем разносит объекты по слоям с " & vbCrLf & _
        "помошью команды EndLevel." & vbCrLf & _
        "По окончании работы утилиты, желательно" & vbCrLf & _
        "открыть сохраненный файл в MapEdit и " & vbCrLf & _
        "в меню Инструменты выбрать Удалить дубликаты." & vbCrLf & vbCrLf & _
        "Не желательно размещать объекты выше слоя 0," & vbCrLf & _
        "потом возникнут сложности с редактированием!" & vbCrLf & _
        "Также утилите потребуется для этого намного" & vbCrLf & _
        "больше времени.")
    End Sub

#Region "Функции перевда карты,обрезки блоков и векторов"
    ''' <summary>
    ''' Repeatedly cuts spans that run from Strt to just past Ands. InStr is 1-based, so i1 is
    ''' Strt's 0-based index (-1 if absent) while i2 stays 1-based. Remove(i1, i2 - i1 + 8)
    ''' therefore ends 9 characters after Ands begins: Strt at index 10 and Ands at InStr position
    ''' 50 (index 49) removes 48 characters, indices 10 to 57.
    ''' </summary>
    Function DeleteTags(ByVal Sourcen As String, ByVal Strt As String, ByVal Ands As String) As String
        Dim i1 As Integer = 1
        Dim i2 As Integer = 1
        While (i1 > 0 And i2 > 0)
            If i2 > 0 Then
                ' Each pass searches from the start again, because the previous span is gone; a
                ' Strt at index 0 gives i1 = 0 and ends the loop.
                i1 = InStr(1, Sourcen, Strt) - 1
            End If
            If i1 > 0 Then
                ' The search for Ands starts at InStr position i1, which is the character just
                ' before Strt.
                i2 = InStr(i1, Sourcen, Ands)
            End If
            If i1 > 0 And i2 > 0 Then
                Sourcen = Sourcen.Remove(i1, (i2 - i1 + 8))
            End If
        End While
        Return Sourcen
    End Function

    ''' <summary>
    ''' Same span removal as DeleteTags, but both ends come from 0-based IndexOf, so the cut ends 8
    ''' characters after Ands begins: Strt at 10 and Ands at 49 removes 47 characters, indices 10 to
    ''' 56. A missing Ands (-1) or a Strt at index 0 ends the loop.
    ''' </summary>
    Function delnods(ByVal Sourcen As String, ByVal Strt As String, ByVal Ands As String) As String
        Dim i1 As Integer = 1
        Dim i2 As Integer = 1
        While (i1 > 0 And i2 > 0)
            If i2 > 0 Then
                i1 = Sourcen.IndexOf(Strt, 0)
            End If
            If i1 > 0 Then
                i2 = Sourcen.IndexOf(Ands, i1)
            End If
            If i1 > 0 And i2 > 0 Then
                Sourcen = Sourcen.Remove(i1, (i2 - i1 + 8))
            End If
        End While
        Return Sourcen
    End Function

    ''' <summary>
    ''' Transliterates only the value part of a "key=value" line using the comma lists in tabl(4) to
    ''' tabl(9), each with its name prefix stripped. Lang 1 targets the uaenCap/uaenLow lists and
    ''' Lang 2 the ruenCap/ruenLow lists; any other Lang leaves the text as is. Lines with ';' at
    ''' index 1, or without '=' after the first character, are returned unchanged.
    ''' </summary>
    Function znach_toTransl(ByVal Sourcen As String, ByVal Lang As Integer, ByVal Caps As Integer, ByVal tabl As String()) As String
        Dim out1 As String()
        Dim perevod As String = ""
        Dim result As String
        Dim ruCap As String()
        Dim enCap As String()
        Dim ruenCap As String()
        Dim a As Integer

        If Sourcen.IndexOf(";") <> 1 Then
            If Sourcen.IndexOf("=") > 0 Then
                ' Splits on every '='; only out1(1) is transliterated and rejoined, so text after
                ' a second '=' is not in the result.
                out1 = Sourcen.Split("=")
                perevod = out1(1)

                If Caps = 1 Then
                    ' Capital pass: entries 0 to 36 are used, so each list needs at least 37
                    ' items, and entry a of the source list is replaced by entry a of the target
                    ' list, in list order.
                    ruCap = Split(tabl(4).Replace("uaruCap=", ""), ",")
                    enCap = Split(tabl(5).Replace("uaenCap=", ""), ",")
                    ruenCap = Split(tabl(6).Replace("ruenCap=", ""), ",")

                    For a = 0 To 36
                        If Lang = 1 Then
                            perevod = perevod.Replace(ruCap(a), enCap(a))
                        End If
                        If Lang = 2 Then
                            perevod = perevod.Replace(ruCap(a), ruenCap(a))
                        End If
                    Next
                    ' Resetting Caps and Lang lets the lowercase block below run, but with Lang 0,
                    ' so a call with Caps = 1 makes no lowercase replacements.
                    Caps = 0
                    Lang = 0
                End If

                If Caps = 0 Then
                    Dim uaruLow As String()
                    Dim uaenLow As String()
                    Dim ruenLow As String()
                    uaruLow = Split(tabl(7).Replace("uaruLow=", ""), ",")
                    uaenLow = Split(tabl(8).Replace("uaenLow=", ""), ",")
                    ruenLow = Split(tabl(9).Replace("ruenLow=", ""), ",")
                    ' Lowercase pass uses entries 0 to 73, so each list needs at least 74 items.
                    For a = 0 To 73
                        If Lang = 1 Then
                            perevod = perevod.Replace(uaruLow(a), uaenLow(a))
                        End If
                        If Lang = 2 Then
                            perevod = perevod.Replace(uaruLow(a), ruenLow(a))
                        End If
                    Next
                    Caps = 0
                    Lang = 0
                End If
                result = out1(0) & "=" & perevod
            Else
                result = Sourcen
            End If
        Else
            result = Sourcen
        End If
        Return result
    End Function

    ''' <summary>
    ''' Same table replacement as znach_toTransl, applied to the whole string without splitting off
    ''' a key. Caps 1 runs only the 37-entry capital pass and Caps 0 only the 74-entry lowercase
    ''' pass; any other Caps value returns the input unchanged.
    ''' </summary>
    Function all_toTransl(ByVal Sourcen As String, ByVal Lang As Integer, ByVal Caps As Integer, ByVal tabl As String()) As String
        Dim perevod As String = Sourcen
        Dim result As String
        Dim i As Integer = 0
        Dim ruCap As String()
        Dim enCap As String()
        Dim ruenCap As String()

        If Caps = 1 Then

            ruCap = Split(tabl(4).Replace("uaruCap=", ""), ",")
            enCap = Split(tabl(5).Replace("uaenCap=", ""), ",")
            ruenCap = Split(tabl(6).Replace("ruenCap=", ""), ",")
            i = 0
            While i <= 36
                If Lang = 1 Then
                    perevod = perevod.Replace(ruCap(i), enCap(i))
                End If
                If Lang = 2 Then
                    perevod = perevod.Replace(ruCap(i), ruenCap(i))
                End If
                i = i + 1
            End While
        End If

        If Caps = 0 Then
            Dim uaruLow As String()
            Dim uaenLow As String()
            Dim ruenLow As String()
            uaruLow = Split(tabl(7).Replace("uaruLow=", ""), ",")
            uaenLow = Split(tabl(8).Replace("uaenLow=", ""), ",")
            ruenLow = Split(tabl(9).Replace("ruenLow=", ""), ",")
            i = 0
            While i <= 73
                If Lang = 1 Then
                    perevod = perevod.Replace(uaruLow(i), uaenLow(i))
                End If
                If Lang = 2 Then
                    perevod = perevod.Replace(uaruLow(i), ruenLow(i))
                End If
                i = i + 1
            End While
        End If
        result = perevod

        Return result
    End Function
#End Region

    Private Sub CheckBox9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox9.CheckedChanged
        If CheckBox9.Checked = True Then
            TextBox10.Enabled = True
            Button16.Enabled = True
        End If
        If CheckBox9.Checked = False Then
            TextBox10.Enabled = False
            Button16.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' TextBox17 with Button27 (map to open) and TextBox18 with Button28 (file to save) follow this
    ''' box.
    ''' </summary>
    Private Sub CheckBox10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox10.CheckedChanged
        If CheckBox10.Checked = True Then
            TextBox17.Enabled = True
            Button27.Enabled = True
            TextBox18.Enabled = True
            Button28.Enabled = True
        End If
        If CheckBox10.Checked = False Then
            TextBox17.Enabled = False
            Button27.Enabled = False
            TextBox18.Enabled = False
            Button28.Enabled = False
        End If
    End Sub

    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        OpenFileDialog1.Filter = "MP files (*.mp)|*.mp|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        OpenFileDialog1.ShowDialog()
        TextBox17.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click
        SaveFileDialog1.Filter = "MP files (*.mp)|*.mp|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        SaveFileDialog1.ShowDialog()
        TextBox18.Text = Replace(SaveFileDialog1.FileName, ".mp", "_addPOI.mp", 1)
    End Sub

    ''' <summary>
    ''' CheckBox10 is usable only while CheckBox8 is checked; unchecking also clears CheckBox10 and
    ''' disables its four controls directly, as CheckBox10_CheckedChanged also does when its state
    ''' changes.
    ''' </summary>
    Private Sub CheckBox8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox8.CheckedChanged
        If CheckBox8.Checked = True Then
            CheckBox10.Enabled = True
        End If
        If CheckBox8.Checked = False Then
            CheckBox10.Enabled = False
            CheckBox10.Checked = False
            TextBox17.Enabled = False
            Button27.Enabled = False
            TextBox18.Enabled = False
            Button28.Enabled = False
        End If
    End Sub

    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        MsgBox("                        Утилита gpx2ozi&mp " & vbCrLf & vbCrLf & _
        "Данная утилита - разбирает и конвертирует" & vbCrLf & _
        "файл gpx созданный навигатором GarminMobileXT" & vbCrLf & _
        "в файлы wpt и plt в формате OziExplorer." & vbCrLf & _
        "Также утилита может добавить найденные точки" & vbCrLf & _
        "в карту.")
    End Sub

    Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click
        OpenFileDialog1.Filter = "WPT files (*.wpt)|*.wpt|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        OpenFileDialog1.ShowDialog()
        TextBox20.Text = OpenFileDialog1.FileName

    End Sub

    Private Sub Button33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button33.Click
        OpenFileDialog1.Filter = "MP files (*.mp)|*.mp|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        OpenFileDialog1.ShowDialog()
        TextBox21.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click
        SaveFileDialog1.Filter = "MP files (*.mp)|*.mp|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        SaveFileDialog1.ShowDialog()
        ' Same ".mp" rewrite as the layer output name, with the suffix _addWPT.
        TextBox19.Text = Replace(SaveFileDialog1.FileName, ".mp", "_addWPT.mp", 1)
    End Sub

    Private Sub Button30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button30.Click
        ' Needs the wpt path (TextBox20), the map (TextBox21), the output (TextBox19) and a POI
        ' Type in TextBox22, which is copied as written into every block.
        If TextBox20.Text = "" Or TextBox21.Text = "" Or TextBox19.Text = "" Then
            MsgBox("Укажите все пути к файлам!")
        ElseIf TextBox22.Text = "" Then
            MsgBox("Укажите тип для POI!")
        Else
            Dim time1 As DateTime = DateTime.Now
            Me.Cursor = Cursors.WaitCursor
            Dim mapgps As String
            Dim pointsgps As String
            Dim strs() As String
            Dim intstrs() As String
            Dim i As Integer
            Dim time2 As DateTime
            ' addpoi starts with a line break, so the first appended block begins on its own line
            ' after the map's last line.
            Dim addpoi As String = vbCrLf
            pointsgps = ""

            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0
            ProgressBar1.Maximum = 7
            i = 1
            ProgressBar1.Value = i
            Application.DoEvents()
            Label18.Text = "Считываем файл wpt..."
            Label18.Refresh()
            pointsgps = My.Computer.FileSystem.ReadAllText(TextBox20.Text, System.Text.Encoding.Default)
            strs = Split(pointsgps, vbCrLf)
            i = i + 1
            ProgressBar1.Value = i
            Application.DoEvents()
            Label18.Text = "Формируем POI..."
            Label18.Refresh()

            Dim stroka As String = ""
            Dim b As Integer = 0
            For Each stroka In strs
                ' b counts lines; indexes 0 to 3 are skipped as the wpt header, so data starts at
                ' the fifth line.
                If b > 3 Then
                    intstrs = stroka.Split(",")
                    ' Field 1 becomes Label, field 10 becomes Text, and fields 2 and 3 form the
                    ' Data0 pair. For example, "7,Camp,12.5,45.25,…" with type T yields [POI],
                    ' Type=T, Label=Camp, Text=<field 10>, Data0=(12.5,45.25), [END] and a blank
                    ' line.
                    If intstrs.Length > 3 Then
                        addpoi = addpoi & "[POI]" & vbCrLf & "Type=" & TextBox22.Text & vbCrLf & "Label=" & _
                        intstrs(1) & vbCrLf & "Text=" & intstrs(10) & vbCrLf & "Data0=(" & intstrs(2) & "," & intstrs(3) & ")" & vbCrLf & "[END]" & vbCrLf & vbCrLf
                    End If
                End If
                b = b + 1
            Next
            i = i + 1
            ProgressBar1.Value = i
            Application.DoEvents()
            Label18.Text = "Считываем файл карты..."
            Label18.Refresh()
            ' The map is not parsed; its text is written back unchanged with the POI blocks
            ' appended at the end.
            mapgps = My.Computer.FileSystem.ReadAllText(TextBox21.Text, System.Text.Encoding.Default)
            i = i + 1
            ProgressBar1.Value = i
            Application.DoEvents()
            Label18.Text = "Сохраняем в файл..."
            Label18.Refresh()
            My.Computer.FileSystem.WriteAllText(TextBox19.Text, mapgps & addpoi, False, System.Text.Encoding.Default)


            Me.Cursor = Cursors.Default
            i = 7
            ProgressBar1.Value = i
            time2 = DateTime.Now
            Application.DoEvents()
            Label18.Refresh()
            Label18.Text = "Работа завершена!"
            MsgBox("        Завершено " & vbCrLf & "Время обработки " & rengtime(time1, time2))
            ProgressBar1.Value = 0
        End If
    End Sub

    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        MsgBox("                        Утилита wpt2mp " & vbCrLf & vbCrLf & _
        "Данная утилита - обрабатывает файл wpt" & vbCrLf & _
        "созданный в OziExplorer и добавляет" & vbCrLf & _
        "в карту mp Польского формата.")
    End Sub

    Private Sub Button34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button34.Click
        OpenFileDialog1.Filter = "Config files (*.cfg)|*.cfg|TXT files (*.txt)|*.txt|All files (*.*)|*.*"
        OpenFileDialog1.ShowDialog()
        ' Same picker pattern as Button26_Click, filling TextBox23.
        TextBox23.Text = OpenFileDialog1.FileName
    End Sub

End Class
