' 2x Блоки, Линии, Узлы and Города: jobs that scan the map's blocks, log them and may fix them.
Public Class LinesTests
    ''' <summary>
    ''' Polyline with two Data0 sections and a Nod line. DoubledNoNod has the same shape without any
    ''' Nod line, and DoubledPolygon is a polygon with two Data0 sections.
    ''' </summary>
    Private Const Doubled As String = "[POLYLINE]|Type=0x6|Data0=(1.0,1.0),(1.1,1.1)|Data0=(1.2,1.2),(1.3,1.3)|Nod1=0,5,0"
    Private Const DoubledNoNod As String = "[POLYLINE]|Type=0x7|Data0=(1.0,1.0),(1.1,1.1)|Data0=(1.2,1.2),(1.3,1.3)"
    Private Const DoubledPolygon As String = "[POLYGON]|Type=0x4e|Data0=(1.0,1.0),(1.1,1.1),(1.2,1.0)|Data0=(2.0,2.0),(2.1,2.1),(2.2,2.0)"

    <Fact>
    Public Sub BlocksLogsAndMarksDoubledLinesAndPolygons()
        Using form = NewForm()
            ' The 0x8 line has a node but only one Data0, so it is no block. The default node
            ' filter leaves out the node-less 0x7 block, and each logged block is written whole up
            ' to its [END].
            form.TextBox1.Text = Map("blocks.mp", Doubled, DoubledNoNod, "[POLYLINE]|Type=0x8|Data0=(1.0,1.0),(1.1,1.1)|Nod1=0,6,0", DoubledPolygon)
            form.TextBox2.Text = Out("blocks.txt")
            form.CheckBox6.Checked = True
            form.CheckBox1.Checked = True
            form.TextBox9.Text = Out("blocks_BAD.mp")
            Dim message = Click(form, form.TabPage1, form.Button3)
            Assert.Contains("Найдено 1 блоков линий!", message)
            Assert.Contains("Найдено 1 блоков полигонов!", message)
            Dim log = Read(Out("blocks.txt"))
            Assert.Contains(Doubled & "|[END]", log)
            Assert.Contains(DoubledPolygon & "|[END]", log)
            Assert.DoesNotContain("Type=0x7", log)
            Dim marked = Read(Out("blocks_BAD.mp"))
            ' Marking keeps the old type in a comment line before each logged block and retypes
            ' lines to 0x47 and polygons to 0x71. The unlogged 0x7 and the single-section 0x8 keep
            ' their types.
            Assert.Contains("|;Type=0x6 -> 0x47|[POLYLINE]|Type=0x47|", marked)
            Assert.Contains("|;Type=0x4e -> 0x71|[POLYGON]|Type=0x71|", marked)
            Assert.Contains("|[POLYLINE]|Type=0x7|", marked)
            Assert.Contains("|[POLYLINE]|Type=0x8|", marked)
        End Using
    End Sub

    <Fact>
    Public Sub BlocksWithoutTheNodFilterLogsEveryDoubledLine()
        Using form = NewForm()
            form.TextBox1.Text = Map("blocks2.mp", Doubled, DoubledNoNod)
            form.TextBox2.Text = Out("blocks2.txt")
            ' Clearing CheckBox11 drops the node filter, so the node-less 0x7 block is counted and
            ' logged too.
            form.CheckBox11.Checked = False
            Assert.Contains("Найдено 2 блоков линий!", Click(form, form.TabPage1, form.Button3))
            Assert.Contains("Type=0x7", Read(Out("blocks2.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub LinesLogsLinesWithMoreSectionsThanTheLimit()
        Using form = NewForm()
            ' Sections are point counts minus one. 0x6 and 0x8 have 4 points, which is 3 sections
            ' and over the limit of 2, while 0x7 has 3 points and 2 sections. 0x8 has no Nod line,
            ' so only 0x6 is found while CheckBox12 keeps its default.
            form.TextBox27.Text = Map("lines.mp",
                "[POLYLINE]|Type=0x6|Data0=(1,1),(2,2),(3,3),(4,4)|Nod1=0,5,0",
                "[POLYLINE]|Type=0x7|Data0=(1,1),(2,2),(3,3)|Nod1=0,6,0",
                "[POLYLINE]|Type=0x8|Data0=(1,1),(2,2),(3,3),(4,4)")
            form.TextBox26.Text = Out("lines.txt")
            form.TextBox28.Text = "2"
            Assert.Contains("Найдено 1 линий", Click(form, form.TabPage7, form.Button37))
            Dim log = Read(Out("lines.txt"))
            Assert.Contains("Найдено 1 блоков линий более 2 секций.", log)
            Assert.Contains("Type=0x6", log)
            Assert.DoesNotContain("Type=0x7", log)
            Assert.DoesNotContain("Type=0x8", log)

            ' With CheckBox12 cleared, the node-less 0x8 also qualifies. CheckBox13 then writes
            ' TextBox25's map with both over-limit lines retyped to 0x47, and 0x7 keeps its type.
            form.CheckBox12.Checked = False
            form.CheckBox13.Checked = True
            form.TextBox25.Text = Out("lines_LINE.mp")
            Click(form, form.TabPage7, form.Button37)
            Dim retyped = Read(Out("lines_LINE.mp"))
            Assert.Contains("|;Type=0x6 -> 0x47|[POLYLINE]|Type=0x47|", retyped)
            Assert.Contains("|;Type=0x8 -> 0x47|[POLYLINE]|Type=0x47|", retyped)
            Assert.Contains("|[POLYLINE]|Type=0x7|", retyped)
        End Using
    End Sub

    <Fact>
    Public Sub NodesDeletesIsolatedRouteNodesOnly()
        Using form = NewForm()
            ' The first road has nodes 1 to 4 on its four points, and the second has node 3 at the
            ' shared point (1.2,1.2) plus node 5, six in all. Node 2 sits on an inner point that
            ' no other road uses, so only node 2 is removed. End nodes 1, 4 and 5 and the shared
            ' node 3 stay.
            form.TextBox47.Text = Map("nodes.mp",
                "[POLYLINE]|Type=0x6|Label=Nodding Lane|Data0=(1.0,1.0),(1.1,1.1),(1.2,1.2),(1.3,1.3)|Nod0=0,1,0|Nod1=1,2,0|Nod2=2,3,0|Nod3=3,4,0",
                "[POLYLINE]|Type=0x6|Data0=(1.2,1.2),(1.4,1.4)|Nod0=0,3,0|Nod1=1,5,0")
            form.TextBox46.Text = Out("nodes.txt")
            form.CheckBox25.Checked = True
            form.TextBox45.Text = Out("nodes_DELNOD.mp")
            Dim message = Click(form, form.TabPage13, form.Button65)
            Assert.Contains("Обработано узлов 6", message)
            Assert.Contains("Удалено узлов 1", message)
            Assert.EndsWith("Найдено 1 пустых узлов|Nod1=1,2,0|", Read(Out("nodes.txt")))
            Assert.Contains("|Label=Nodding Lane|Data0=(1.0,1.0),(1.1,1.1),(1.2,1.2),(1.3,1.3)|Nod0=0,1,0|Nod2=2,3,0|Nod3=3,4,0|[END]|", Read(Out("nodes_DELNOD.mp")))
        End Using
    End Sub

    <Fact>
    Public Sub NodesKeepsANodeNamedInTheHeaderUnlessTold()
        ' Node 2 is again an inner node used by one road, but the header's [Restrict] names it, so
        ' it is kept until CheckBox26 is checked.
        Dim map = Write("nodes2.mp", "[IMG ID]|Name=Test|[END-IMG ID]||[Restrict]|Nod=2|TraffPoints=1,2,3|[END-Restrict]||" &
                        "[POLYLINE]|Type=0x6|Data0=(1.0,1.0),(1.1,1.1),(1.2,1.2)|Nod0=0,1,0|Nod1=1,2,0|Nod2=2,3,0|[END]|")
        Using form = NewForm()
            form.TextBox47.Text = map
            form.TextBox46.Text = Out("nodes2.txt")
            Assert.Contains("Удалено узлов 0", Click(form, form.TabPage13, form.Button65))
            form.CheckBox26.Checked = True
            Assert.Contains("Удалено узлов 1", Click(form, form.TabPage13, form.Button65))
        End Using
    End Sub

    <Fact>
    Public Sub CitiesLogsAndFixesCityPois()
        Using form = NewForm()
            ' Only 0x100 and 0x800 count as city POIs, and the 0x2f08 stop does not. The log holds
            ' Kyiv's Label and CityIdx lines.
            form.TextBox43.Text = Map("cities.mp",
                "[POI]|Type=0x100|Label=Kyiv|CityIdx=1|Data0=(50.4,30.5)",
                "[POI]|Type=0x800|Label=Town|City=Y|Data0=(50.0,30.0)",
                "[POI]|Type=0x2f08|Label=Stop|Data0=(50.1,30.1)")
            form.TextBox42.Text = Out("cities.txt")
            form.CheckBox22.Checked = True
            form.TextBox44.Text = Out("cities_City.mp")
            Dim message = Click(form, form.TabPage12, form.Button60)
            Assert.Contains("Обработано POI городов 2", message)
            Assert.Contains("Найдено проблемных POI 1", message)
            Assert.Contains("Найдено непроиндексированных POI 1", message)
            Assert.Contains("Label=Kyiv|CityIdx=1", Read(Out("cities.txt")))
            Dim fixedMap = Read(Out("cities_City.mp"))
            ' The fix inserts City=Y right after Type and drops the CityIdx line, while Town and
            ' the stop are written unchanged.
            Assert.Contains("|[POI]|Type=0x100|City=Y|Label=Kyiv|Data0=(50.4,30.5)|[END]|", fixedMap)
            Assert.Contains("|[POI]|Type=0x800|Label=Town|City=Y|", fixedMap)
            Assert.Contains("|[POI]|Type=0x2f08|Label=Stop|", fixedMap)

            ' With CheckBox24 cleared, the CityIdx line is still dropped but City=Y is not added.
            form.CheckBox24.Checked = False
            Click(form, form.TabPage12, form.Button60)
            Assert.Contains("|[POI]|Type=0x100|Label=Kyiv|Data0=(50.4,30.5)|[END]|", Read(Out("cities_City.mp")))
        End Using
    End Sub
End Class
