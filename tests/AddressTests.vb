' Адреса 1 indexes a map and writes its address base; Адреса 2 pours the edited base back.
Public Class AddressTests
    <Fact>
    Public Sub IndexingNumbersBlocksAndWritesTheBase()
        Using form = NewForm()
            ' The map holds two Lenina polylines, the second without CityIdx, plus a polygon and a
            ' POI, so the run shows which kinds of block get numbered.
            form.TextBox33.Text = Map("index.mp",
                "[POLYLINE]|Type=0x6|Label=Lenina|StreetDesc=Lenina st|CityIdx=1|Data0=(1.0,1.0),(1.1,1.1)",
                "[POLYLINE]|Type=0x6|Label=Lenina|StreetDesc=Lenina st|Data0=(2.0,2.0),(2.1,2.1)",
                "[POLYGON]|Type=0x50|Label=Wood|Data0=(4.0,4.0),(4.1,4.1),(4.2,4.0)",
                "[POI]|Type=0x2f08|Label=Stop|Data0=(3.0,3.0)")
            form.TextBox37.Text = Out("index.csv")
            form.TextBox40.Text = Out("index_IndexADR.mp")
            form.CheckBox18.Checked = True
            form.CheckBox21.Checked = True
            ' The polygon is left out of this count of 3 and gets no ID-block marker below.
            Assert.Contains("Проиндексировано блоков 3", Click(form, form.TabPage10, form.Button51))
            ' Read joins lines with "|". Each row takes the first point of Data0 as its
            ' coordinates; the polyline without CityIdx has an empty city and "id1" as both label
            ' and address.
            Assert.Equal("id;typ;city;label;address;coordinates;block|1;0x6;1;Lenina;Lenina st;1.0,1.0;[POLYLINE]|" &
                         "2;0x6;;id1;id1;2.0,2.0;[POLYLINE]|3;0x2f08;;Stop;;3.0,3.0;[POI]|", Read(Out("index.csv")))
            Dim indexed = Read(Out("index_IndexADR.mp"))
            ' Each marker line ;ID-block=n sits directly before the block it numbers, after the
            ' blank line that follows the previous block or the header.
            Assert.Contains("[END-IMG ID]||;ID-block=1|[POLYLINE]|Type=0x6|Label=Lenina|", indexed)
            Assert.Contains("|[END]||;ID-block=2|[POLYLINE]|", indexed)
            Assert.Contains("|[END]||[POLYGON]|Type=0x50|", indexed)
            Assert.Contains("|[END]||;ID-block=3|[POI]|", indexed)
        End Using
    End Sub

    <Fact>
    Public Sub PouringTheEditedBaseBackRenamesTheIndexedBlocks()
        Using form = NewForm()
            form.TextBox33.Text = Map("pour.mp",
                "[POLYLINE]|Type=0x6|Label=Lenina|StreetDesc=Lenina st|Data0=(1.0,1.0),(1.1,1.1)",
                "[POI]|Type=0x2e00|Label=Shop|StreetDesc=Lenina st|Data0=(3.0,3.0)")
            form.TextBox37.Text = Out("pour.csv")
            form.TextBox40.Text = Out("pour_IndexADR.mp")
            form.CheckBox18.Checked = True
            Click(form, form.TabPage10, form.Button51)
            ' Renames only the polyline row: the POI row has Shop as its label, so its address
            ' Lenina st is not matched.
            File.WriteAllText(Out("pour.csv"), File.ReadAllText(Out("pour.csv")).Replace("Lenina;Lenina st", "Madrid;Madrid st"))

            form.TextBox38.Text = Out("pour_IndexADR.mp")
            form.TextBox39.Text = Out("pour.csv")
            form.TextBox41.Text = Out("pour_ADRinOK.mp")
            Assert.Contains("Обработано блоков 2", Click(form, form.TabPage11, form.Button52))
            Dim poured = Read(Out("pour_ADRinOK.mp"))
            Assert.Contains("|;ID-block=1|[POLYLINE]|Type=0x6|Label=Madrid|StreetDesc=Madrid st|", poured)
            ' In this first pour the POI keeps its old StreetDesc.
            Assert.Contains("|Label=Shop|StreetDesc=Lenina st|", poured)

            ' With these two boxes checked, the POI's StreetDesc follows the base too, and the
            ' ID-block markers are left out of the output.
            form.CheckBox28.Checked = True
            form.CheckBox29.Checked = True
            Click(form, form.TabPage11, form.Button52)
            poured = Read(Out("pour_ADRinOK.mp"))
            Assert.Contains("|[POLYLINE]|Type=0x6|Label=Madrid|StreetDesc=Madrid st|", poured)
            Assert.Contains("|Label=Shop|StreetDesc=Madrid st|", poured)
            Assert.DoesNotContain(";ID-block=", poured)

            form.TextBox38.Text = Out("pour.mp")
            form.TextBox41.Text = Out("pour_none.mp")
            ' The original map carries no ID-block markers, so the pour stops with this message
            ' and writes no file.
            Assert.Equal("Указанный файл карты не проиндексирован!", Click(form, form.TabPage11, form.Button52))
            Assert.False(File.Exists(Out("pour_none.mp")))
        End Using
    End Sub
End Class
