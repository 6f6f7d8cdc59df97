' Типы: type changes by changetyp.cfg, the unsupported types scan by navityp.dat, and Перевод and
' Слои, which read the other files beside the program.
Public Class TypesTests
    <Fact>
    Public Sub TypesAppliesTheDefaultConfig()
        Using form = NewForm()
            form.TextBox8.Text = Map("types.mp",
                "[POLYLINE]|Type=0x47|Data0=(1.0,1.0),(1.1,1.1)",
                "[POLYGON]|Type=0x70|Data0=(1.0,1.0),(1.1,1.1),(1.2,1.0)",
                "[POI]|Type=0xf001|Label=Stop|Data0=(1.0,1.0)",
                "[POLYLINE]|Type=0x01|Data0=(5.0,5.0),(5.1,5.1)")
            form.TextBox7.Text = Out("types_ConvTYP.mp")
            Assert.Contains("Заменено линий - 6", Click(form, form.TabPage3, form.Button11))
            Dim changed = Read(Out("types_ConvTYP.mp"))
            ' The default changetyp.cfg turns polyline 0x47 into 0x6 and POI 0xf001 into 0x2f08.
            ' It deletes the 0x70 polygon and leaves polyline 0x01 as it is.
            Assert.Contains("|[POLYLINE]|Type=0x6|Data0=(1.0,1.0),(1.1,1.1)|[END]|", changed)
            Assert.Contains("|[POI]|Type=0x2f08|Label=Stop|", changed)
            Assert.Contains("|[POLYLINE]|Type=0x01|Data0=(5.0,5.0),(5.1,5.1)|[END]|", changed)
            Assert.DoesNotContain("[POLYGON]", changed)
        End Using
    End Sub

    <Fact>
    Public Sub TypesSwapsLinesAndPolygonsAndRemovesRouteNodes()
        Using form = NewForm()
            ' The config ends in its last [DELROUTE] rule, with no line break after it.
            File.WriteAllText(Out("swap.cfg"), "[CHNLIN2POL]|0x4=0x5|[CHNPOL2LIN]|0x2=0x20|[DELPOLYLINE]|0x2|[DELROUTE]|0x1|0x6 ;Улица".Replace("|", vbCrLf))
            form.TextBox23.Text = Out("swap.cfg")
            form.TextBox8.Text = Map("swap.mp",
                "[POLYLINE]|Type=0x4|Data0=(1.0,1.0),(1.1,1.1),(1.2,1.0)",
                "[POLYGON]|Type=0x2|Data0=(2.0,2.0),(2.1,2.1),(2.2,2.0)",
                "[POLYLINE]|Type=0x1|RouteParam=0,0,0|Data0=(3.0,3.0),(3.1,3.1)|Nod0=0,1,0|Nod1=1,2,0",
                "[POLYLINE]|Type=0x6|Label=Nodding Lane|RouteParam=1,1,0|Data0=(4.0,4.0),(4.1,4.1)|Nod0=0,2,0",
                "[POLYLINE]|Type=0x14|RouteParam=0,0,0|Data0=(5.0,5.0),(5.1,5.1)|Nod0=0,1,0")
            form.TextBox7.Text = Out("swap_ConvTYP.mp")
            Dim message = Click(form, form.TabPage3, form.Button11)
            ' Only 0x1 and 0x6 lose their RouteParam and Nod lines, which gives the count 2. 0x14
            ' is not listed and keeps both.
            Assert.Contains("Убраны ноды в типах линий - 2", message)
            Dim changed = Read(Out("swap_ConvTYP.mp"))
            Assert.Contains("|[POLYGON]|Type=0x5|Data0=(1.0,1.0),(1.1,1.1),(1.2,1.0)|[END]|", changed)
            ' Turning the polygon into a line closes it by repeating its first point (2.0,2.0) at
            ' the end.
            Assert.Contains("|[POLYLINE]|Type=0x20|Data0=(2.0,2.0),(2.1,2.1),(2.2,2.0),(2.0,2.0)|[END]|", changed)
            Assert.Contains("|[POLYLINE]|Type=0x1|Data0=(3.0,3.0),(3.1,3.1)|[END]|", changed)
            Assert.Contains("|[POLYLINE]|Type=0x6|Label=Nodding Lane|Data0=(4.0,4.0),(4.1,4.1)|[END]|", changed)
            Assert.Contains("|[POLYLINE]|Type=0x14|RouteParam=0,0,0|Data0=(5.0,5.0),(5.1,5.1)|Nod0=0,1,0|[END]|", changed)
        End Using
    End Sub

    <Fact>
    Public Sub TypesScanLogsTheTypesNavitypListsUnderTheirSections()
        Using form = NewForm()
            ' CheckBox27 with TextBox48 enables the scan log. 0x47 and 0x70 are logged with their
            ' descriptions under their sections, which gives 2 types. The [POI] heading ends the
            ' log with nothing under it, since 0x2f08 is not listed.
            form.CheckBox27.Checked = True
            form.TextBox48.Text = Out("scan.txt")
            form.TextBox8.Text = Map("scan.mp",
                "[POLYLINE]|Type=0x47|Data0=(1.0,1.0),(1.1,1.1)",
                "[POLYGON]|Type=0x70|Data0=(1.0,1.0),(1.1,1.1),(1.2,1.0)",
                "[POI]|Type=0x2f08|Data0=(1.0,1.0)")
            Assert.Contains("Найдено типов 2", Click(form, form.TabPage3, form.Button69))
            Assert.EndsWith("|[POLYLINE]|0x47 ;Планируемый маршрут|[POLYGON]|0x70 ;Область черного цвета|[POI]|", Read(Out("scan.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub TranslateWritesCapsUaEnAndTranslitMaps()
        Using form = NewForm()
            ' CAPS upper-cases Київ to КИЇВ, UA-EN turns Ї into I, and Translit gives KYIV. Each
            ' checked box writes its own map.
            form.TextBox3.Text = Map("ua.mp", "[POI]|Type=0x100|Label=Київ|Data0=(50.4,30.5)")
            form.CheckBox2.Checked = True
            form.TextBox4.Text = Out("ua_CAPS.mp")
            form.CheckBox3.Checked = True
            form.TextBox5.Text = Out("ua_UA-EN.mp")
            form.CheckBox4.Checked = True
            form.TextBox6.Text = Out("ua_Translit.mp")
            Assert.Contains("ЗАВЕРШИЛИ!", Click(form, form.TabPage2, form.Button6))
            Assert.Contains("|Label=КИЇВ|", Read(Out("ua_CAPS.mp")))
            Assert.Contains("|Label=КИIВ|", Read(Out("ua_UA-EN.mp")))
            Assert.Contains("|Label=KYIV|", Read(Out("ua_Translit.mp")))
        End Using
    End Sub

    <Fact>
    Public Sub TranslitFollowsTheUkrainianOrRussianTable()
        Using form = NewForm()
            ' Мир tells the tables apart: the default Ukrainian table gives Myr, and RadioButton4
            ' switches to the Russian table, which gives Mir.
            form.TextBox3.Text = Map("mir.mp", "[POI]|Type=0x100|Label=Мир|Data0=(50.4,30.5)")
            form.CheckBox4.Checked = True
            form.TextBox6.Text = Out("mir_ua.mp")
            Click(form, form.TabPage2, form.Button6)
            form.RadioButton4.Checked = True
            form.TextBox6.Text = Out("mir_ru.mp")
            Click(form, form.TabPage2, form.Button6)
            Assert.Contains("|Label=Myr|", Read(Out("mir_ua.mp")))
            Assert.Contains("|Label=Mir|", Read(Out("mir_ru.mp")))
        End Using
    End Sub

    <Fact>
    Public Sub LayersSpreadsObjectsByTheShippedLayerConfig()
        Using form = NewForm()
            ' The first line sits at Data1 with EndLevel=1, and the two 0x16 lines sit at Data0.
            form.TextBox15.Text = Map("layers.mp",
                "[POLYLINE]|Type=0x1|EndLevel=1|Data1=(1.0,1.0),(1.1,1.1)",
                "[POLYLINE]|Type=0x16|Data0=(2.0,2.0),(2.1,2.1)",
                "[POLYLINE]|Type=0x16|Data0=(3.0,3.0),(3.1,3.1)")
            form.TextBox16.Text = Path.Combine(Application.StartupPath, "layer.cfg")
            form.TextBox14.Text = Out("layers_Layer.mp")
            form.CheckBox19.Checked = True
            Click(form, form.TabPage4, form.Button22)
            Dim spread = Read(Out("layers_Layer.mp"))
            ' The shipped layer.cfg writes a three-level header. It moves type 0x1 down to Data0
            ' and both 0x16 lines up to Data1, each with EndLevel=2.
            Assert.Contains("|Levels=3|Level0=24|Level1=22|Level2=20|Zoom0=0|Zoom1=1|Zoom2=2|[END-IMG ID]|", spread)
            Assert.Contains("|[POLYLINE]|Type=0x1|EndLevel=2|Data0=(1.0,1.0),(1.1,1.1)|[END]|", spread)
            Assert.Contains("|[POLYLINE]|Type=0x16|EndLevel=2|Data1=(2.0,2.0),(2.1,2.1)|[END]|", spread)
            Assert.Contains("|[POLYLINE]|Type=0x16|EndLevel=2|Data1=(3.0,3.0),(3.1,3.1)|[END]|", spread)
        End Using
    End Sub
End Class
