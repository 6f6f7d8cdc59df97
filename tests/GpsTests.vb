' gpx2ozi&mp and wpt2mp: waypoints and tracks to OziExplorer files and to POIs of a map.
Public Class GpsTests
    <Fact>
    Public Sub GpxWritesWaypointsTrackAndMapPois()
        Using form = NewForm()
            ' Three waypoints, the second without a name, and one track of two points that each
            ' have an elevation and a time.
            form.TextBox11.Text = Write("walk.gpx", "<?xml version=""1.0""?>|<gpx version=""1.1"" creator=""test"">" &
                "|<wpt lat=""55.75"" lon=""37.61""><name>Home</name></wpt>" &
                "|<wpt lat=""55.70"" lon=""37.60""></wpt>" &
                "|<wpt lat=""55.80"" lon=""37.70""><name>Work</name></wpt>" &
                "|<trk><name>Walk</name><trkseg>" &
                "|<trkpt lat=""55.75"" lon=""37.61""><ele>101.5</ele><time>2012-05-01T08:30:15Z</time></trkpt>" &
                "|<trkpt lat=""55.76"" lon=""37.62""><ele>110</ele><time>2012-05-01T08:31:20Z</time></trkpt>" &
                "|</trkseg></trk>|</gpx>")
            form.TextBox10.Text = Dir
            form.CheckBox10.Checked = True
            form.TextBox17.Text = Map("gpx.mp")
            form.TextBox18.Text = Out("gpx_addPOI.mp")
            Assert.Contains("Завершено", Click(form, form.TabPage5, form.Button15))
            ' Every waypoint row is expected to carry these same fields here, whatever the point's
            ' own data.
            Dim rest = ",39302.8942633,  109, 0, 4,         0,   65535,"
            ' Points keep their GPX order and are numbered from 1; the unnamed point gets empty
            ' name and description fields.
            Assert.Equal("OziExplorer Waypoint File Version 1.1|WGS 84|Reserved 2|garmin|1,Home,55.75,37.61" & rest & "Home, 0, 0,    0,   -777,11, 0,17,0,10.0,2,,,|" &
                         "2,,55.70,37.60" & rest & ", 0, 0,    0,   -777,11, 0,17,0,10.0,2,,,|3,Work,55.80,37.70" & rest & "Work, 0, 0,    0,   -777,11, 0,17,0,10.0,2,,,|",
                         Read(Out("POI_gpx.wpt")))
            ' Elevations in metres become feet: 101.5 gives 333 and 110 gives 361. The fractional
            ' part of each day value is the time of day: 30615 s for 08:30:15 over 86400 gives
            ' .3543402778. MonthName makes the expected date text follow the current culture.
            Assert.Equal("OziExplorer Track Point File Version 2.1|WGS 84|Altitude is in Feet|Reserved 3|0,3,255,Walk.plt,0,0,2,8421376|2|" &
                         "55.75,37.61,1,333,41030.3543402778,01-" & MonthName(5, True) & "-2012,08:30:15|" &
                         "55.76,37.62,0,361,41030.3550925926,01-" & MonthName(5, True) & "-2012,08:31:20|", Read(Out("Walk.plt")))
            ' Each waypoint becomes a POI of type 0x1704 appended after the map header in order,
            ' with an empty Label for the unnamed point.
            Assert.EndsWith("[END-IMG ID]|||[POI]|Type=0x1704|Label=Home|Data0=(55.75,37.61)|[END]||[POI]|Type=0x1704|Label=|Data0=(55.70,37.60)|[END]||" &
                            "[POI]|Type=0x1704|Label=Work|Data0=(55.80,37.70)|[END]||", Read(Out("gpx_addPOI.mp")))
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
            ' The waypoint's description field becomes a Text line between Label and Data0.
            Assert.EndsWith("[END-IMG ID]|||[POI]|Type=0x1704|Label=Home|Text=Home note|Data0=(55.75,37.61)|[END]||", Read(Out("wpt_addWPT.mp")))
        End Using
    End Sub
End Class
