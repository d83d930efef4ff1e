''' <summary>
''' Checks that a picture reaches the counter in Label1 in three ways: from the footswitch key, from
''' a click on the counter, and from TIF files appearing in the temp folder. The first two drive the
''' real X display with xdotool, so one action must give exactly one TIF and a count of 1.
''' </summary>
Public Class BilderTests
    ''' <summary>One new TIF in sonotemp and the counter at 1, also a little later.</summary>
    Private Shared Sub EinBildGenommen(ByVal s As Sitzung)
        Assert.True(s.Warten(Function() s.Text("Label1") = "1"))
        ' The condition never holds, so this waits the full 1.5 seconds, and a late second TIF or
        ' count would still show in the checks below.
        s.Warten(Function() False, 1.5)
        Assert.Single(s.Tifs())
        Assert.Equal("1", s.Text("Label1"))
    End Sub

    <Fact>
    Public Sub Fussschalter_nimmtEinBildAuf()
        Sitzung.Mit("", Sub(s)
            s.Starten("/patnr=4711")
            ' The footswitch holds its key combination for a second.
            Sitzung.Ausfuehren("xdotool", "keydown ctrl+F12")
            s.Warten(Function() False, 1)
            Sitzung.Ausfuehren("xdotool", "keyup ctrl+F12")
            EinBildGenommen(s)
        End Sub)
    End Sub

    <Fact>
    Public Sub KlickAufZaehler_nimmtEinBildAuf()
        Sitzung.Mit("", Sub(s)
            s.Starten("/patnr=4711")
            Dim zaehler As Control = s.Form.Controls("Label1")
            ' The middle of Label1 is turned from client into screen coordinates, so that xdotool
            ' clicks on the counter itself.
            Dim mitte As Point = zaehler.PointToScreen(New Point(zaehler.Width \ 2, zaehler.Height \ 2))
            Sitzung.Ausfuehren("xdotool", "mousemove " & mitte.X & " " & mitte.Y & " click 1")
            EinBildGenommen(s)
        End Sub)
    End Sub

    <Fact>
    Public Sub Zaehler_steigtJeTakthoechstensUmEins_undFaelltNie()
        Sitzung.Mit("", Sub(s)
            s.Starten("/patnr=4711")
            Dim werte As New List(Of String)
            AddHandler s.Form.Controls("Label1").TextChanged, Sub(sender, e) werte.Add(s.Text("Label1"))
            s.Bild("a.tif")
            s.Bild("b.tif")
            s.Bild("c.tif")
            Assert.True(s.Warten(Function() s.Text("Label1") = "3"))
            ' After the TIFs are deleted and 1.5 seconds have passed, the recorded texts must be
            ' exactly 1, 2, 3: one step for each picture, with no step down.
            For Each datei As String In s.Tifs()
                File.Delete(datei)
            Next
            s.Warten(Function() False, 1.5)
            Assert.Equal({"1", "2", "3"}, werte)
        End Sub)
    End Sub
End Class
