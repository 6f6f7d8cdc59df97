' gpx2ozi&mp and wpt2mp: waypoints and tracks to OziExplorer files and to POIs of a map.
Public Class GpsTests
    <Fact>
    Public Sub GpxWritesWaypointsTrackAndMapPois()
        Using form = NewForm()
            form.TextBox11.Text = Write("walk.gpx", "<?xml version=""1.0""?>|<gpx version=""1.1"" creator=""test"">" &
                "|<wpt lat=""55.75"" lon=""37.61""><name>Home</name></wpt>" &
                "|<trk><name>Walk</name><trkseg>" &
                "|<trkpt lat=""55.75"" lon=""37.61""><ele>100</ele><time>2012-05-01T08:30:15Z</time></trkpt>" &
                "|<trkpt lat=""55.76"" lon=""37.62""><ele>110</ele><time>2012-05-01T08:31:20Z</time></trkpt>" &
                "|</trkseg></trk>|</gpx>")
            form.TextBox10.Text = Dir
            form.CheckBox10.Checked = True
            form.TextBox17.Text = Map("gpx.mp")
            form.TextBox18.Text = Out("gpx_addPOI.mp")
            Assert.Contains("Завершено", Click(form, form.TabPage5, form.Button15))
            Assert.Equal("OziExplorer Waypoint File Version 1.1|WGS 84|Reserved 2|garmin|1,Home,55.75,37.61,39302.8942633,  109, 0, 4,         0,   65535,Home, 0, 0,    0,   -777,11, 0,17,0,10.0,2,,,|",
                         Read(Out("POI_gpx.wpt")))
            Dim track = Read(Out("Walk.plt"))
            Assert.StartsWith("OziExplorer Track Point File Version 2.1|WGS 84|Altitude is in Feet|Reserved 3|0,3,255,Walk.plt,0,0,2,8421376|", track)
            Assert.Contains("|55.75,37.61,1,328,41030.30615,01-" & MonthName(5, True) & "-2012,08:30:15|", track)
            Assert.EndsWith("|55.76,37.62,0,361,41030.30680,01-" & MonthName(5, True) & "-2012,08:31:20|", track)
            Assert.EndsWith("[END-IMG ID]|||[POI]|Type=0x1704|Label=Home|Data0=(55.75,37.61)|[END]||", Read(Out("gpx_addPOI.mp")))
        End Using
    End Sub

    <Fact>
    Public Sub WptAddsWaypointsToTheMapAsPois()
        Using form = NewForm()
            form.TextBox20.Text = Write("points.wpt", "OziExplorer Waypoint File Version 1.1|WGS 84|Reserved 2|garmin|" &
                "1,Home,55.75,37.61,39302.8942633,  109, 0, 4,         0,   65535,Home note, 0, 0,    0,   -777,11, 0,17,0,10.0,2,,,")
            form.TextBox21.Text = Map("wpt.mp")
            form.TextBox19.Text = Out("wpt_addWPT.mp")
            Click(form, form.TabPage6, form.Button30)
            Assert.EndsWith("[END-IMG ID]|||[POI]|Type=0x1704|Label=Home|Text=Home note|Data0=(55.75,37.61)|[END]||", Read(Out("wpt_addWPT.mp")))
        End Using
    End Sub
End Class
