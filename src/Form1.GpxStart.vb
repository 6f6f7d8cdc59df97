' Converts a GPX file into .wpt and .plt text files, and appends its waypoints as POI sections to
' a Polish-format .mp file; the same form also handles loading, a radio button and several help
' buttons. The conversion loads the whole GPX into an XmlDocument and walks the root's direct
' children once. Each track file is written as soon as its trk element is done, while waypoints
' are gathered into strings and written after the walk. Check boxes choose which outputs are made,
' and text boxes hold every path. On load the form sets its title and default paths, and creates
' changetyp.cfg and perevod.cfg beside the executable if they are missing.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enabled and disabled together with TextBox5 and CheckBox3 by RadioButton4_CheckedChanged.
    ''' </summary>
    Friend WithEvents Button9 As System.Windows.Forms.Button
    ''' <summary>
    ''' Shows a tooltip on hover and a help message box on click.
    ''' </summary>
    Friend WithEvents Button18 As System.Windows.Forms.Button

    ''' <summary>
    ''' Check boxes choose the outputs. CheckBox8 collects waypoints and CheckBox7 collects tracks.
    ''' CheckBox9 writes the .wpt and .plt files into the folder in TextBox10. CheckBox10 reads the
    ''' .mp file named in TextBox17 and writes it, with the POIs appended, to TextBox18. If
    ''' CheckBox9 is on but CheckBox8 is off, POI_gpx.wpt is still written and holds only its
    ''' header.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        'Преобразуем координаты и напмёны точек и треки в файл

        If TextBox11.Text = "" Then MsgBox("Укажите путь к файлу gpx!") : Exit Sub
        ' The save folder is required only when file output is on, and both .mp paths only when
        ' .mp output is on; an empty GPX path stops everything.
        If CheckBox9.Checked And TextBox10.Text = "" Then MsgBox("Выберите каталог для сохранения!") : Exit Sub
        If CheckBox10.Checked And (TextBox17.Text = "" Or TextBox18.Text = "") Then MsgBox("Укажите пути к файлам mp!") : Exit Sub

        ' Start time, passed with the end time to rengtime for the closing message.
        Dim t1 As Date = Date.Now
        Dim dArray1() As String
        Dim dArray2() As String
        Dim fields() As String
        Dim records() As String
        Dim dd As Integer
        Dim k As Integer
        Dim s As String
        Dim m1 As Integer

        Me.Cursor = Cursors.WaitCursor
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        ' Maximum 10: the bar steps to 1 after loading, 2 before the walk, 3 after it, and 10 at
        ' the end.
        ProgressBar1.Maximum = 10

        Dim xmld As Xml.XmlDocument
        Dim xmlnode As Xml.XmlNode
        Dim cont As String

        Application.DoEvents()
        ' Refresh runs before the new text is assigned, so the status text is painted at the next
        ' DoEvents or Refresh.
        Label18.Refresh()
        Label18.Text = "Загружаем файл gpx..."

        xmld = New Xml.XmlDocument()
        ' XmlDocument.Load parses the whole file into memory and throws on a missing file or
        ' malformed XML; nothing here catches that.
        xmld.Load(TextBox11.Text)

        ProgressBar1.Value = 1

        xmlnode = xmld.DocumentElement
        Dim postcod As String
        Dim mapPois As String
        Dim poiHead As String
        Dim poiData As String
        Dim poiEnd As String
        Dim wptHeader As String
        Dim pltHeader As String


        ' s collects one "number,lat,lon,name" line per waypoint, which is split again when the
        ' .wpt file is built.
        s = ""
        postcod = ""
        ' Each waypoint adds one section to mapPois: the fixed [POI] header and type, its name as
        ' Label, and Data0=(lat,lon).
        mapPois = vbCrLf
        poiHead = "[POI]" & vbCrLf & "Type=0x1704" & vbCrLf & "Label="
        poiData = vbCrLf & "Data0=("
        poiEnd = ")" & vbCrLf & "[END]" & vbCrLf & vbCrLf

        ' Fixed header lines for the waypoint and track files; pltHeader later gains one track
        ' line and one point-count line for each track.
        wptHeader = "OziExplorer Waypoint File Version 1.1" & vbCrLf & "WGS 84" & vbCrLf & "Reserved 2" & vbCrLf & "garmin" & vbCrLf
        pltHeader = "OziExplorer Track Point File Version 2.1" & vbCrLf & "WGS 84" & vbCrLf & "Altitude is in Feet" & vbCrLf & "Reserved 3" & vbCrLf
        ' dd numbers waypoints from 1 in document order; m1 counts the points of the current
        ' track.
        dd = 0
        m1 = 0

        Application.DoEvents()
        Label18.Refresh()
        Label18.Text = "Ищем точки и треки..."
        ProgressBar1.Value = 2

        Dim trackName As String
        Dim d As Date
        Dim d2 As Date
        Dim df As String
        Dim te As Integer
        Dim tek As Integer
        Dim ds As String
        Dim dArray0() As String
        Dim d6 As Date
        Dim d7 As Date
        Dim s1 As Integer
        Dim p1 As Integer
        Dim line As String
        Dim mapText As String
        Dim gpxpoi As String

        ' Only direct children of the root are visited. Name is the qualified name, so a prefixed
        ' element such as "gpx:wpt" matches neither case. Any other element, for example rte or
        ' metadata, is skipped.
        For Each xmlnode In xmld.DocumentElement.ChildNodes

            Select Case xmlnode.Name


                Case "wpt"

                    If CheckBox8.Checked = True Then

                        dd = dd + 1
                        postcod = ""

                        ' lat and lon are taken by attribute position, not by name, with commas
                        ' turned into dots. For <wpt lat="55.75" lon="37.61"> and dd = 3, cont
                        ' becomes "3,55.75,37.61,".
                        cont = CStr(dd) + "," + Replace(xmlnode.Attributes(0).Value, ",", ".") + "," + Replace(xmlnode.Attributes(1).Value, ",", ".") + ","

                        For k = 0 To xmlnode.ChildNodes.Count - 1
                            ' An empty <name/> has no text child, so ChildNodes(0) is Nothing and
                            ' reading its Value throws.
                            If xmlnode.ChildNodes(k).Name = "name" Then
                                ' The name text ends the record. postcod keeps it as the label of
                                ' the mp POI section; a waypoint without a name gets an empty one.
                                cont = cont + xmlnode.ChildNodes(k).ChildNodes(0).Value
                                postcod = xmlnode.ChildNodes(k).ChildNodes(0).Value
                            End If
                        Next
                        ' A name that contains a comma adds fields to this line, and the .wpt
                        ' builder then keeps only the text before the first comma as the name.
                        s = s + cont & vbCrLf
                        ' With name Home this appends "[POI]", "Type=0x1704", "Label=Home",
                        ' "Data0=(55.75,37.61)", "[END]" and a blank line.
                        mapPois = mapPois + poiHead + postcod + poiData + Replace(xmlnode.Attributes(0).Value, ",", ".") + "," + Replace(xmlnode.Attributes(1).Value, ",", ".") + poiEnd
                    End If


                Case "trk"

                    ' gpxtr collects the point lines of this one track; it is reset for every trk
                    ' element.
                    Dim gpxtr As String

                    trackName = ""
                    gpxtr = ""

                    If CheckBox7.Checked Then

                        Application.DoEvents()
                        Label18.Refresh()
                        Label18.Text = "Собираем трек..."


                        ' The first child is taken as the track's name element. If it is any other
                        ' element, its Value is Nothing and the name becomes just ".plt".
                        trackName = xmlnode.ChildNodes(0).ChildNodes(0).Value & ".plt"

                        ' The reset makes only the first point of each track carry the 1 flag in
                        ' the third field.
                        m1 = 0

                        ' Base day for the day count; it is the OLE Automation date origin.
                        d2 = DateSerial(1899, 12, 30)

                        Dim tpt As Integer

                        ' Child 0 is the name, so the points are read once, from child 1.
                        For s1 = 1 To xmlnode.ChildNodes.Count - 1

                            For p1 = 0 To xmlnode.ChildNodes(s1).ChildNodes.Count - 1

                                ' Counts points across the whole track, so the 1 flag set below
                                ' appears once per track.
                                m1 = m1 + 1

                                ' A second child is taken as the time element, with ele as child
                                ' 0; both are found by position. A trkpt with no children makes
                                ' ChildNodes(0) Nothing, and the altitude read below throws.
                                If xmlnode.ChildNodes(1).ChildNodes(p1).ChildNodes.Count > 1 Then

                                    ' "2012-04-05T12:30:15Z" splits into {"2012-04-05",
                                    ' "12:30:15Z"}. The date part then gives {"2012","04","05"},
                                    ' and the time part, with Z removed, gives {"12","30","15"}.
                                    ' Fractional seconds stay in the last piece, as in "15.5".
                                    dArray1 = Split(xmlnode.ChildNodes(1).ChildNodes(p1).ChildNodes(1).ChildNodes(0).Value, "T")
                                    dArray0 = Split(dArray1(0), "-")
                                    dArray2 = Split(Replace(dArray1(1), "Z", ""), ":")

                                    ' The date is built from its year, month and day numbers, so it
                                    ' does not depend on the current culture.
                                    d = DateSerial(dArray0(0), dArray0(1), dArray0(2))
                                    ' d is turned into text and parsed back in the current
                                    ' culture, joined with the time. d6 is the full timestamp and
                                    ' d7 is midnight of the same day.
                                    d6 = CDate(d & " " & dArray2(0) & ":" & dArray2(1) & ":" & dArray2(2))
                                    d7 = CDate(d & " 00:00:00")

                                    ' Gives "05-Apr-2012,12:30:15" under an English culture.
                                    ' MonthName uses the current culture's abbreviations, so other
                                    ' cultures give other month names.
                                    df = dArray0(2) + "-" + MonthName(CInt(dArray0(1)), True) + "-" + dArray0(0) + "," + dArray2(0) + ":" + dArray2(1) + ":" + dArray2(2)

                                    ' Days from d2 to d: 2012-04-05 gives 41004.
                                    te = CInt(DateDiff("d", d2, d))

                                    ' Seconds since midnight: 12:30:15 gives 45015.
                                    tek = CInt(DateDiff("s", d7, d6))

                                    ' Day count plus the fraction of the day, with a dot. With te =
                                    ' 41000 and tek = 43200 this gives "41000.5".
                                    ds = Replace(CStr(te + tek / 86400), ",", ".")

                                Else
                                    ' A point without time keeps the same field count, because the
                                    ' empty ds and the lone comma in df leave three empty fields.
                                    ' Example: "55.75,37.61,0,328,,,".
                                    ds = ""
                                    df = ","

                                End If

                                ' The full line reads lat, lon, flag, altitude in feet, day
                                ' number, date and time. Example:
                                ' "55.75,37.61,1,328,41004.5210069444,05-Apr-2012,12:30:15".
                                If m1 = 1 Then
                                    gpxtr = gpxtr + Replace(xmlnode.ChildNodes(1).ChildNodes(p1).Attributes(0).Value, ",", ".") + "," + Replace(xmlnode.ChildNodes(1).ChildNodes(p1).Attributes(1).Value, ",", ".") + ","
                                    ' Metres to feet, matching the "Altitude is in Feet" header.
                                    ' An ele of 100 gives 328.08693, which rounds to 328. Val reads
                                    ' the ele's dot decimal in any culture. Math.Round rounds halves
                                    ' to even.
                                    gpxtr = gpxtr + "1," + Replace(CStr(Math.Round(Val(xmlnode.ChildNodes(1).ChildNodes(p1).ChildNodes(0).ChildNodes(0).Value) * 3.2808693)), ",", ".") + "," + ds + "," & df & vbCrLf

                                Else
                                    gpxtr = gpxtr + Replace(xmlnode.ChildNodes(1).ChildNodes(p1).Attributes(0).Value, ",", ".") + "," + Replace(xmlnode.ChildNodes(1).ChildNodes(p1).Attributes(1).Value, ",", ".") + ","
                                    gpxtr = gpxtr + "0," + Replace(CStr(Math.Round(Val(xmlnode.ChildNodes(1).ChildNodes(p1).ChildNodes(0).ChildNodes(0).Value) * 3.2808693)), ",", ".") + "," + ds + "," & df & vbCrLf

                                End If

                            Next p1
                            ' After a For loop ends, p1 is one past its last value, so tpt is the
                            ' point count of the last child read. One segment of 250 points gives
                            ' 250.
                            tpt = p1

                        Next s1

                        Dim vs As String
                        ' The fourth field is the track name, which still includes ".plt"; the
                        ' other fields are fixed.
                        vs = "0,3,255," + trackName + ",0,0,2,8421376" & vbCrLf
                        ' Adds the track line and the point count that follows the fixed header
                        ' lines.
                        pltHeader = pltHeader + vs + CStr(tpt) & vbCrLf

                    End If


                    ' The track file is written only when tracks are selected and file output is
                    ' on; otherwise gpxtr is dropped.
                    If CheckBox9.Checked And CheckBox7.Checked Then

                        Application.DoEvents()
                        Label18.Refresh()
                        Label18.Text = "Сохраняем в файл трек..."

                        ' GetFileName keeps only the part after the last path separator: a track
                        ' named "a/b" is written as "b.plt". Two tracks with the same name write
                        ' the same file, so the later one replaces the earlier.
                        My.Computer.FileSystem.WriteAllText(TextBox10.Text + "\" & System.IO.Path.GetFileName(trackName), pltHeader & gpxtr, False, System.Text.Encoding.Default)
                    End If
                    ' Without this reset, the next track's file would also carry this track's name
                    ' line and point count.
                    pltHeader = "OziExplorer Track Point File Version 2.1" & vbCrLf & "WGS 84" & vbCrLf & "Altitude is in Feet" & vbCrLf & "Reserved 3" & vbCrLf


            End Select

        Next xmlnode

        ProgressBar1.Value = 3
        ' gpxpoi starts as the header alone, so it stays only the header when waypoints are off.
        gpxpoi = wptHeader

        If CheckBox8.Checked = True Then

            Application.DoEvents()
            Label18.Refresh()
            Label18.Text = "Сохраняем в файл точки..."

            ' s ends with vbCrLf, so Split leaves a last empty element. That element, like the
            ' single element from an empty s, fails the fields(0) check and is skipped.
            records = Split(s, vbCrLf)
            For Each line In records
                fields = Split(line, ",")
                If fields(0) <> "" Then

                    ' Fields are reordered to number, name, lat, lon, followed by fixed values,
                    ' and the name is repeated later as a further field. "3,55.75,37.61,Home"
                    ' becomes "3,Home,55.75,37.61,39302.8942633,…".
                    gpxpoi = gpxpoi + fields(0) + "," + fields(3) + "," + fields(1) + "," + fields(2) + ",39302.8942633,  109, 0, 4,         0,   65535," + fields(3) + ", 0, 0,    0,   -777,11, 0,17,0,10.0,2,,," & vbCrLf

                End If
            Next


        End If

        If CheckBox9.Checked = True Then

            ' Passing False to WriteAllText overwrites any earlier POI_gpx.wpt in the folder.
            My.Computer.FileSystem.WriteAllText(TextBox10.Text + "\POI_gpx.wpt", gpxpoi, False, System.Text.Encoding.Default)
        End If


        If CheckBox10.Checked Then

            Application.DoEvents()
            Label18.Refresh()
            Label18.Text = "Считываем файл mp..."

            ' The whole .mp file is read into memory in the system ANSI code page; its text is
            ' copied unchanged and only mapPois is added after it.
            mapText = My.Computer.FileSystem.ReadAllText(TextBox17.Text, System.Text.Encoding.Default)


            Application.DoEvents()
            Label18.Refresh()
            Label18.Text = "Сохраняем в файл mp точки..."


            ' mapPois starts with vbCrLf so the first [POI] begins on its own line even when the
            ' source lacks a final line break. Without waypoints it holds only that line break.
            ' Encoding.Default is the system ANSI code page, as for every file here.
            My.Computer.FileSystem.WriteAllText(TextBox18.Text, mapText + mapPois, False, System.Text.Encoding.Default)
        End If


        ' The progress bar jumps from 3 straight to 10; the .mp steps do not move it.
        ProgressBar1.Value = 10
        Me.Cursor = Cursors.Default
        Application.DoEvents()
        Label18.Text = "Работа завершена!"
        Label18.Refresh()

        Dim t2 As Date = Date.Now
        ' t1 and t2 both come from Date.Now, so the reported time covers everything from
        ' validation to the last write.
        MsgBox("        Завершено " & vbCrLf & "Время обработки " & rengtime(t1, t2))
        ' The bar and status label are cleared only after the message box is closed.
        ProgressBar1.Value = 0
        Label18.Text = " "
        Label18.Refresh()

    End Sub


    Private Sub Button18_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button18.MouseHover
        ' ToolTip.Show displays the text next to the button each time the pointer rests on it.
        ToolTip1.Show("Помощь по данной утилите", Button18)

    End Sub


    ''' <summary>
    ''' Static help text for a separate utility; it shows nothing from this form's state.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        MsgBox("                        Утилита 2х Блоки " & vbCrLf & vbCrLf & _
               "Данная утилита ищет в текстовом файле .mp ." & vbCrLf & _
               "Польского формата сдвоенные (сгруппированные)" & vbCrLf & _
               "линии и блоки. Сдвоенные линии вызывают ошибку" & vbCrLf & _
               "при компиляции в cGPSMapper до версии 0.93." & vbCrLf & _
        "Некоторые сдвоенные полигоны неправильно" & vbCrLf & _
        "прорисовываются навигаторами." & vbCrLf & _
        "Найденные линии и полигоны записываются" & vbCrLf & _
        "в лог файл для последующего исследования." & vbCrLf & _
        "Утилита может отмечать с сохранением в файл" & vbCrLf & _
        "визуальное нахождение линий и полигонов типом" & vbCrLf & _
        "который вы укажите. В комментариях этих линий и" & vbCrLf & _
        "полигонов вы найдете описание с какого типа, на какой" & vbCrLf & _
        "была произведена замена." & vbCrLf & _
        "Некоторые линии и полигоны могут быть сгруппированы" & vbCrLf & _
        "по несколько раз, поэтому после редактирования" & vbCrLf & _
        "следует обработать этой утилитой файл еще раз.")
    End Sub
    ''' <summary>
    ''' Checking RadioButton4 disables TextBox5, Button9 and CheckBox3, and clears CheckBox3 so it
    ''' cannot stay on while disabled. Unchecking re-enables them but does not restore the check.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        If RadioButton4.Checked = True Then
            TextBox5.Enabled = False
            Button9.Enabled = False
            CheckBox3.Enabled = False
            CheckBox3.Checked = False
        Else
            TextBox5.Enabled = True
            Button9.Enabled = True
            CheckBox3.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Static help text. It names perevod.cfg in the program folder, the file Form1_Load creates
    ''' when it is missing.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        MsgBox("                        Утилита Перевод " & vbCrLf & vbCrLf & _
               "Назначение данной утилиты - корректный перевод" & vbCrLf & _
               "адресной информации для навигаторов." & vbCrLf & _
               "За один проход на выходе мы получаем 3 файла:" & vbCrLf & _
               "1. В верхнем регистре" & vbCrLf & _
               "2. Перевод Украинских спец. букв в рус-eng вариант" & vbCrLf & _
               "3. В транслите" & vbCrLf & _
        "Также утилита может создавать файлы по отдельности." & vbCrLf & _
        "Корректно учитывается исходный язык текста для " & vbCrLf & _
        "перевода в транслит, для каждого языка своя таблица " & vbCrLf & _
        "подстановок, которая находится в файле perevod.cfg" & vbCrLf & _
        "в каталоге программы." & vbCrLf & _
        "Перевод производится только Русских и Украинских" & vbCrLf & _
        "символов во всем тексте. Если в слове встретится" & vbCrLf & _
        "символ на английском, в верхний регистр он переведен" & vbCrLf & _
        "не будет!")
    End Sub


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim executingAssembly As System.Reflection.Assembly
        executingAssembly = System.Reflection.Assembly.GetExecutingAssembly()

        Dim v As System.Version
        v = executingAssembly.GetName().Version
        Me.Text = " mpUtilities v." + v.ToString()
        ' Default paths for the types config and the line log, both in the executable's folder;
        ' the user can change them in the text boxes.
        TextBox23.Text = Application.StartupPath + "\changetyp.cfg"
        TextBox26.Text = Application.StartupPath + "\log_line.txt"
        Dim cont As String
        Dim tmpstr As String
        Dim exists As Boolean
        cont = ""
        tmpstr = ""
        ' The file is kept in Application.StartupPath, where the utility reads it. An existing file
        ' is never overwritten, so user edits survive, and a deleted file is recreated with these
        ' defaults.
        exists = My.Computer.FileSystem.FileExists(Application.StartupPath + "\changetyp.cfg")
        If exists = False Then

            ' Sections in brackets hold "old=new ;comment" pairs or single codes to delete. Lines
            ' starting with ";" are comments, so several example entries are present but inactive.
            cont = "; mpUtilities утилита Типы" & vbCrLf & _
                   ";Замена типов Навител=Гармин" & vbCrLf & _
                   ";Данный конфиг файл необходим для работы утилиты по замене" & vbCrLf & _
                   ";типов линий, полигонов, пои, для удаления линий, полигонов, пои" & vbCrLf & _
                   ";и роутовых узлов, замены полигонов на линии и линий на полигоны" & vbCrLf & _
                   ";в тексовом файле карт Польского формата" & vbCrLf & _
                   ";Схема указанная сдесь примерна и может быть вами изменена" & vbCrLf & _
                   vbCrLf & _
                   "[POLYLINE]" & vbCrLf & _
                   ";Меняем типы линий" & vbCrLf & _
                   "0x0=0x7 ;Дорога=Переулок" & vbCrLf & _
                   "0x3d=0x20 ;Направленный текст малый=Горизонталь вспомогательная" & vbCrLf & _
                   "0x3t=0x20 ;Направленный текст=Горизонталь вспомогательная" & vbCrLf & _
                   "0x43=0x9 ;Тоннель=Соединительное шоссе" & vbCrLf & _
                   "0x46=0x19 ;Забор=Граница часового пояса" & vbCrLf & _
                   "0x47=0x6 ;Планируемый маршрут=Улица малая" & vbCrLf & _
                   vbCrLf & _
                   "[POLYGON]" & vbCrLf & _
                   ";Меняем типы полигонов" & vbCrLf & _
                   ";0x68=0x5 ;Улица крупная=Автостоянка замена файлом типов" & vbCrLf & _
                   ";0x69=0x5 ;Городская магистраль=Автостоянка замена файлом типов" & vbCrLf & _
                   ";0x6b=0x5 ;Дорога улица=Автостоянка замена файлом типов" & vbCrLf & _
                   "0x6a=0x2 ;Площадь=Small urban area" & vbCrLf & _
                   "0x84=0x50 ;Горелые и сухостойные леса=Лес" & vbCrLf & _
                   "0x85=0x50 ;Вырубленный лес=Лес" & vbCrLf & _
                   "0x88=0x15 ;Луга=Национальный парк замена файлом типов" & vbCrLf & _
                   "0x89=0x15 ;Пески=Национальный парк замена файлом типов" & vbCrLf & _
                   "0x8a=0x15 ;Каменистая поверхность=Национальный парк замена файлом типов" & vbCrLf & _
                   "0x95=0x15 ;Высокая трава=Кустарник" & vbCrLf & _
                   "0x96=0x15 ;Мхи=Национальный парк замена файлом типов" & vbCrLf & _
                   "0x97=0x15 ;Лишайники=Национальный парк замена файлом типов" & vbCrLf & _
                   "0x98=0x20 ;Газон=Государственный  парк  замена файлом типов" & vbCrLf & _
                   vbCrLf & _
                   "[POI]" & vbCrLf & _
                   ";Меняем типы ПОИ" & vbCrLf & _
                   "0xf001=0x2f08 ;Автобусная станция=Остановка общественного транспорта" & vbCrLf & _
                   "0xf003=0x2f08 ;Остановка трамвая=Остановка общественного транспорта" & vbCrLf & _
                   "0xf005=0x1a10 ;Станция метро=Светящийся маяк красный замена файлом типов" & vbCrLf & _
                   "0xf006=0x2f17 ;Железн станц платформа=Станция - остановка наземного транспорта замена файлом типов" & vbCrLf & _
                   "0xf007=0x2f17 ;Железнодорожн вокзал=Станция - остановка наземного транспорта замена файлом типов" & vbCrLf & _
                   "0xf101=0x2c0b ;Православн храм=Храм мечеть синагога" & vbCrLf & _
                   "0xf102=0x2c0b ;Католическ храм=Храм мечеть синагога" & vbCrLf & _
                   "0xf103=0x2c0b ;Протестанск храм=Храм мечеть синагога" & vbCrLf & _
                   "0xf104=0x2c0b ;Мечеть=Храм мечеть синагога" & vbCrLf & _
                   "0xf105=0x2c0b ;Синагога=Храм мечеть синагога" & vbCrLf & _
                   "0xf106=0x2c0b ;Пагода=Храм мечеть синагога" & vbCrLf & _
                   "0xf201=0x1716 ;Светофор=Светящийся маяк многоцветный замена файлом типов" & vbCrLf & _
                   "0xf202=0x1804 ;Пост ГАИ=Дневной маяк красный треугольник замена файлом типов" & vbCrLf & _
                   "0xf203=0x1a08 ;ЖД переезд со шлагбаумом=Несветящийся маяк красный замена файлом типов" & vbCrLf & _
                   "0xf204=0x1a04 ;Неровная дорога=Несветящийся маяк красный замена файлом типов" & vbCrLf & _
                   "0xf205=0x1902 ;Радар=Радиомаяк замена файлом типов" & vbCrLf & _
                   "0xf206=0x1b04 ;Ограничение высоты=Несветящийся маяк красный файлом типов" & vbCrLf & _
                   "0xf207=0x1704 ;Сквозное движение запрещено=Дневной маяк красный треугольникзамена файлом типов" & vbCrLf & _
                   "0xf208=0x4400 ;АГЗС=Gas station" & vbCrLf & _
                   "0xf301=0x1b07 ;Памятник=Несветящийся маяк белый файлом типов" & vbCrLf & _
                   "0xf302=0x6509 ;Фонтан=Гейзер" & vbCrLf & _
                   "0xf30с=0x6401 ;Пешеходный мост=Мост файлом типов" & vbCrLf & _
                   "0xf501=0x2c05 ;Дошкольн учреждение=Школа" & vbCrLf & _
                   "0xf502=0x2c05 ;Средняя школа=Школа" & vbCrLf & _
                   "0xf503=0x2c05 ;Профессиональное училище=Школа" & vbCrLf & _
                   "0xf504=0x2c05 ;Высшее учебн заведение=Школа" & vbCrLf & _
                   "0xf505=0x2c05 ;Спец учебное заведение=Школа" & vbCrLf & _
                   vbCrLf & _
                   "[CHNLIN2POL]" & vbCrLf & _
                   ";Меняем линии на полигоны" & vbCrLf & _
                   ";0x4=0x5" & vbCrLf & _
                   vbCrLf & _
                   "[CHNPOL2LIN]" & vbCrLf & _
                   ";Меняем полигоны на линии" & vbCrLf & _
                   ";0x2=0x20" & vbCrLf & _
                   vbCrLf & _
                   "[DELPOLYLINE]" & vbCrLf & _
                   ";Удаляем линии" & vbCrLf & _
                   ";0x22 ;Горизонталь утолщенная" & vbCrLf & _
                   ";0x25 ;Изобата утолщенная" & vbCrLf & _
                   ";0x20 ;Горизонталь вспомогательная" & vbCrLf & _
                   ";0x21 ;Горизонталь основная" & vbCrLf & _
                   ";0x23 ;Изобата вспомогательная" & vbCrLf & _
                   "0x47 ;Планируемый маршрут" & vbCrLf & _
                   vbCrLf & _
                   "[DELPOLYGON]" & vbCrLf & _
                   ";Удаляем полигоны" & vbCrLf & _
                   "0x70 ;Область черного цвета" & vbCrLf & _
                   "0x71 ;Область темно-красного цвета" & vbCrLf & _
                   "0x72 ;Область темно-зеленого цвета" & vbCrLf & _
                   "0x73 ;Область темно-желтого цвета" & vbCrLf & _
                   "0x74 ;Область темно-синего цвета" & vbCrLf & _
                   "0x75 ;Область темно-мажентового цвета" & vbCrLf & _
                   "0x76 ;Область темно-цианового цвета" & vbCrLf & _
                   "0x77 ;Область светло-серого цвета" & vbCrLf & _
                   "0x78 ;Область темно-серого цвета" & vbCrLf & _
                   "0x79 ;Область красного цвета" & vbCrLf & _
                   "0x7a ;Область зеленого цвета" & vbCrLf & _
                   "0x7b ;Область желтого цвета" & vbCrLf & _
                   "0x7c ;Область синего цвета" & vbCrLf & _
                   "0x7d ;Область мажентового цвета" & vbCrLf & _
                   "0x7e ;Область цианового цвета" & vbCrLf & _
                   "0x7f ;Область белого цвета" & vbCrLf & _
                   "0x80 ;Область белого цвета" & vbCrLf & _
                   "0x68 ;Улица крупная" & vbCrLf & _
                   "0x69 ;Городская магистраль" & vbCrLf & _
                   "0x6b ;Дорога улица" & vbCrLf & _
                   vbCrLf & _
                   "[DELPOI]" & vbCrLf & _
                   ";Удаляем ПОИ" & vbCrLf & _
                   ";0xf201 ;Светофор" & vbCrLf & _
                   vbCrLf & _
                   "[DELROUTE]" & vbCrLf & _
                   ";Удаляем роутовые узлы" & vbCrLf & _
                   ";0x14 ;Железная дорога" & vbCrLf & _
                   ";0x15 ;Береговая линия" & vbCrLf & _
                   ";0x28 ;Трубопровод" & vbCrLf & _
                   ";0x3f ;Трамвайная линия" & vbCrLf & _
                   ";0x45 ;Граница городск района" & vbCrLf & _
                   ";0x46 ;Забор"


            ' Written in the system ANSI code page, so the Cyrillic comments keep that encoding.
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\changetyp.cfg", cont, False, System.Text.Encoding.Default)

        End If

        ' perevod.cfg follows the same rule: it is created only when missing, so an edited file is
        ' kept.
        exists = My.Computer.FileSystem.FileExists(Application.StartupPath + "\perevod.cfg")
        If exists = False Then
            ' Each key holds a comma list, and the lists line up by position: the eighth entries
            ' of uaruCap and ruenCap are Ж and ZH. The keys uaruCap and uaruLow appear twice, and
            ' the second uaruLow also lists capitals.
            tmpstr = "uaruLow=а,б,в,г,д,е,ё,ж,з,и,й,к,л,м,н,о,п,р,с,т,у,ф,х,ц,ч,ш,щ,ъ,ы,ь,э,ю,я,ї,і,є,ґ" & vbCrLf & _
                                       "uaruCap=А,Б,В,Г,Д,Е,Ё,Ж,З,И,Й,К,Л,М,Н,О,П,Р,С,Т,У,Ф,Х,Ц,Ч,Ш,Щ,Ъ,Ы,Ь,Э,Ю,Я,Ї,І,Є,Ґ" & vbCrLf & _
                                       "ua=І,і,Ї,ї,Є,є,Ґ,ґ" & vbCrLf & _
                                       "en=I,i,I,i,Е,е,Г,г" & vbCrLf & _
                                       "uaruCap=А,Б,В,Г,Д,Е,Ё,Ж,З,И,Й,К,Л,М,Н,О,П,Р,С,Т,У,Ф,Х,Ц,Ч,Ш,Щ,Ъ,Ы,Ь,Э,Ю,Я,Ї,І,Є,Ґ" & vbCrLf & _
                                       "uaenCap=A,B,V,G,D,EH,JO,ZH,Z,Y,J,K,L,M,N,O,P,R,S,T,U,F,H,C,CH,SH,SHH,`,Y,`,EH,YU,YA,I,I,E,G" & vbCrLf & _
                                       "ruenCap=A,B,V,G,D,E,JO,ZH,Z,I,J,K,L,M,N,O,P,R,S,T,U,F,H,C,CH,SH,SHH,`,Y,`,EH,YU,YA,I,I,E,G" & vbCrLf & _
                                       "uaruLow=а,б,в,г,д,е,ё,ж,з,и,й,к,л,м,н,о,п,р,с,т,у,ф,х,ц,ч,ш,щ,ъ,ы,ь,э,ю,я,ї,і,є,ґ,А,Б,В,Г,Д,Е,Ё,Ж,З,И,Й,К,Л,М,Н,О,П,Р,С,Т,У,Ф,Х,Ц,Ч,Ш,Щ,Ъ,Ы,Ь,Э,Ю,Я,Ї,І,Є,Ґ" & vbCrLf & _
                                       "uaenLow=a,b,v,g,d,eh,jo,zh,z,y,j,k,l,m,n,o,p,r,s,t,u,f,h,c,ch,sh,shh,`,y,`,eh,yu,ya,i,i,e,g,A,B,V,G,D,Eh,Jo,Zh,Z,Y,J,K,L,M,N,O,P,R,S,T,U,F,H,C,Ch,Sh,Shh,`,Y,`,Eh,Yu,Ya,I,I,E,G" & vbCrLf & _
                                       "ruenLow=a,b,v,g,d,e,jo,zh,z,i,j,k,l,m,n,o,p,r,s,t,u,f,h,c,ch,sh,shh,`,y,`,eh,yu,ya,i,i,e,g,A,B,V,G,D,E,Jo,Zh,Z,I,J,K,L,M,N,O,P,R,S,T,U,F,H,C,Ch,Sh,Shh,`,Y,`,Eh,Yu,Ya,I,I,E,G"


            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\perevod.cfg", tmpstr, False, System.Text.Encoding.Default)
        End If


    End Sub

    ''' <summary>
    ''' Static help text. It says changetyp.cfg is restored with its first entries when deleted,
    ''' which matches the existence check in Form1_Load.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button20.Click
        MsgBox("                        Утилита Типы " & vbCrLf & vbCrLf & _
               "Назначение данной утилиты - замена типов" & vbCrLf & _
               "Навител и Русса на Гармин." & vbCrLf & _
               "Утилита помогает за один проход: " & vbCrLf & _
               "1. поменять типы линий, полигонов, POI" & vbCrLf & _
               "2. удалить ненужные линии, полигоны, POI" & vbCrLf & _
               "3. удалить роутовые узлы в типах линий," & vbCrLf & _
               "   в которых их не должно быть." & vbCrLf & _
        "4. Меняет линии на полигоны и обратно" & vbCrLf & vbCrLf & _
        "Набор для замены, удаления прописывается" & vbCrLf & _
        "в конфиг-файле changetyp.cfg, который" & vbCrLf & _
        "находится в каталоге программы." & vbCrLf & _
        "Если файл будет удален, программа восстановит" & vbCrLf & _
        "его при запуске с первоначальным набором" & vbCrLf & _
        "записей." & vbCrLf & vbCrLf & _
        "Внимание после удаления роутовых узлов в линиях," & vbCrLf & _
        "необходимо открыть сохраненный файл в MapEdit" & vbCrLf & _
        "и пересохранить его. Данной процедурой MapEdit" & vbCrLf & _
        "подчистит секции [Retrict]." & vbCrLf & _
        "Перед созданием конфига с помощью опции," & vbCrLf & _
        "(получить не поддерживаемые типы) можно определить" & vbCrLf & _
        "присутствие в карте типов не поддерживаемых Гармин.")
    End Sub


End Class
