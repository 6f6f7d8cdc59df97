' ID and 2xID: the route node and road numbering.
Public Class IdTests
    ''' <summary>
    ''' Builds a map whose two roads share the point (1.2,1.2) under node 5. Road 7 carries nodes 12
    ''' and 5, road 3 carries nodes 5 and 9, and the restriction names nodes 12,5,9 and roads 7,3.
    ''' Every new id must therefore change in the road lines and in the restriction alike.
    ''' </summary>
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
            ' Running twice writes over the first output, and each run must give the same numbers
            ' and leave no _TempNodID.pm behind.
            For run = 1 To 2
                Dim message = Click(form, form.TabPage8, form.Button42)
                Assert.Contains("Найдено 3 групп узлов", message)
                Assert.Contains("Найдено 2 групп дорог", message)
                Dim renumbered = Read(Out("id_ID.mp"))
                ' With empty start boxes the expected ids follow ascending old ids: nodes 5, 9, 12
                ' become 1, 2, 3 and roads 3, 7 become 1, 2. The logged last number 2 equals the
                ' highest new RoadID.
                Assert.Contains("|RoadID=2|Data0=(1.0,1.0),(1.1,1.1),(1.2,1.2)|Nod0=0,3,0|Nod1=2,1,0|", renumbered)
                Assert.Contains("|RoadID=1|Data0=(1.2,1.2),(1.3,1.3)|Nod0=0,1,0|Nod1=1,2,0|", renumbered)
                Assert.Contains("|Nod=1|TraffPoints=3,1,2|TraffRoads=2,1|", renumbered)
                Assert.False(File.Exists(Out("_TempNodID.pm")))
                Assert.Contains("Последний номер 2", Read(Out("id_ID_Logs.txt")))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub IdNumbersFromAStartOldIdsStillUseOrFromOneAndKeepsTheMapsEnd()
        Using form = NewForm()
            form.TextBox31.Text = IdMap("start.mp")
            form.CheckBox14.Checked = True
            form.CheckBox16.Checked = True
            form.CheckBox17.Checked = True
            form.TextBox29.Text = "9"
            form.TextBox32.Text = "7"
            form.TextBox30.Text = Dir & "\start_ID.mp"
            Click(form, form.TabPage8, form.Button42)
            Dim renumbered = Read(Out("start_ID.mp"))
            ' With node start 9 in TextBox29 and road start 7 in TextBox32, the same order gives
            ' nodes 5, 9, 12 as 9, 10, 11 and roads 3, 7 as 7, 8. The old id 9 now belongs to a
            ' different node.
            Assert.Contains("|RoadID=8|Data0=(1.0,1.0),(1.1,1.1),(1.2,1.2)|Nod0=0,11,0|Nod1=2,9,0|", renumbered)
            Assert.Contains("|RoadID=7|Data0=(1.2,1.2),(1.3,1.3)|Nod0=0,9,0|Nod1=1,10,0|", renumbered)
            Assert.Contains("|Nod=9|TraffPoints=11,9,10|TraffRoads=8,7|", renumbered)

            ' Empty start boxes number from 1. The map ends in [END] with no line break, and the
            ' output is a .txt file.
            File.WriteAllText(Out("end.mp"), File.ReadAllText(IdMap("end.mp")).TrimEnd())
            form.TextBox31.Text = Out("end.mp")
            form.TextBox29.Text = ""
            form.TextBox32.Text = ""
            form.TextBox30.Text = Dir & "\end_ID.txt"
            Assert.Contains("Обработано 3 группы узлов", Click(form, form.TabPage8, form.Button42))
            ' The copy has no line break after its last [END], and the output must still end with
            ' the restriction and that [END].
            Assert.EndsWith("|Nod=1|TraffPoints=3,1,2|TraffRoads=2,1|[END]", Read(Out("end_ID.txt")))
            Assert.Contains("Последний номер 2", Read(Out("end_ID_Logs.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub DoubleIdsLogsEachRepeatedRoadId()
        Using form = NewForm()
            form.TextBox34.Text = Map("dblid.mp", "[POLYLINE]|Type=0x6|RoadID=7", "[POLYLINE]|Type=0x6|RoadID=3", "[POLYLINE]|Type=0x6|RoadID=7")
            form.TextBox35.Text = Out("dblid.txt")
            ' Road 7 appears twice and road 3 once, so one duplicate is counted. The log ends with
            ' the repeated RoadID line, with its carriage return matched exactly.
            Assert.Contains("Найдено дубликатов ID дорог 1", Click(form, form.TabPage9, form.Button45))
            Assert.EndsWith("|RoadID=7" & vbCr & "|", Read(Out("dblid.txt")))

            form.TextBox34.Text = Map("noid.mp", "[POLYLINE]|Type=0x6|RoadID=7")
            form.TextBox35.Text = Out("noid.txt")
            Assert.Contains("Найдено дубликатов ID дорог 0", Click(form, form.TabPage9, form.Button45))
            ' With no duplicates the count is 0 and no log file is created at all.
            Assert.False(File.Exists(Out("noid.txt")))
        End Using
    End Sub
End Class
