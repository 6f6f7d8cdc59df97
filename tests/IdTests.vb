' ID and 2xID: the route node and road numbering.
Public Class IdTests
    Private Function IdMap(ByVal name As String) As String
        Return Map(name,
            "[POLYLINE]|Type=0x6|RoadID=7|Data0=(1.0,1.0),(1.1,1.1),(1.2,1.2)|Nod0=0,12,0|Nod1=2,5,0",
            "[POLYLINE]|Type=0x6|RoadID=3|Data0=(1.2,1.2),(1.3,1.3)|Nod0=0,5,0|Nod1=1,9,0",
            "[Restrict]|Nod=5|TraffPoints=12,5,9|TraffRoads=7,3")
    End Function

    <Fact>
    Public Sub IdRenumbersNodesAndRoadsIntoTheSameOutputTwice()
        Using form = NewForm()
            form.TextBox31.Text = IdMap("id.mp")
            form.CheckBox14.Checked = True
            form.CheckBox16.Checked = True
            form.CheckBox17.Checked = True
            form.TextBox30.Text = Dir & "\id_ID.mp"
            For run = 1 To 2
                Dim message = Click(form, form.TabPage8, form.Button42)
                Assert.Contains("Найдено 3 групп узлов", message)
                Assert.Contains("Найдено 2 групп дорог", message)
                Dim renumbered = Read(Out("id_ID.mp"))
                Assert.Contains("|RoadID=2|Data0=(1.0,1.0),(1.1,1.1),(1.2,1.2)|Nod0=0,3,0|Nod1=2,1,0|", renumbered)
                Assert.Contains("|RoadID=1|Data0=(1.2,1.2),(1.3,1.3)|Nod0=0,1,0|Nod1=1,2,0|", renumbered)
                Assert.Contains("|Nod=1|TraffPoints=3,1,2|TraffRoads=2,1|", renumbered)
                Assert.False(File.Exists(Out("_TempNodID.pm")))
                Assert.Contains("Последний номер 2", Read(Out("id_ID_Logs.txt")))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub DoubleIdsLogsEachRepeatedRoadId()
        Using form = NewForm()
            form.TextBox34.Text = Map("dblid.mp", "[POLYLINE]|Type=0x6|RoadID=7", "[POLYLINE]|Type=0x6|RoadID=3", "[POLYLINE]|Type=0x6|RoadID=7")
            form.TextBox35.Text = Out("dblid.txt")
            Assert.Contains("Найдено дубликатов ID дорог 1", Click(form, form.TabPage9, form.Button45))
            Assert.EndsWith("|RoadID=7" & vbCr & "|", Read(Out("dblid.txt")))

            form.TextBox34.Text = Map("noid.mp", "[POLYLINE]|Type=0x6|RoadID=7")
            form.TextBox35.Text = Out("noid.txt")
            Assert.Contains("Найдено дубликатов ID дорог 0", Click(form, form.TabPage9, form.Button45))
            Assert.False(File.Exists(Out("noid.txt")))
        End Using
    End Sub
End Class
