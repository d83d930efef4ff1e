''' <summary>
''' Checks what a start does before any picture is taken. It reads the ini and the arguments,
''' empties the temp folder and starts the video program. When the video program or the target
''' folder is missing, it shows a box and the form is disposed.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub Start_liestIniUndArgumente_leertTemp_startetVideo()
        Sitzung.Mit("", Sub(s)
            ' An old TIF and a subfolder with a file must all be gone from temp after the start.
            Directory.CreateDirectory(s.Temp & "alt")
            File.WriteAllText(s.Temp & "alt.tif", "")
            File.WriteAllText(s.Temp & "alt/notiz.txt", "")
            s.Starten("/patnr=4711", "/copyto=Sono", "/datformat=TMJ1")
            Assert.Equal("4711", s.Text("Label3"))
            Assert.Equal("0", s.Text("Label1"))
            Assert.Empty(Directory.GetFiles(s.Temp, "*", SearchOption.AllDirectories))
            Assert.NotEmpty(Process.GetProcessesByName("amcap"))
            ' At a good start, the only box shown is the one about the missing window handle.
            Assert.Equal({"Kein gültiges Fensterhandle - Anwendung kann nicht eingebettet werden."}, s.Meldungen)
        End Sub)
    End Sub

    <Fact>
    Public Sub Start_brichtAb_ohneVideoprogramm_undOhneZielordner()
        Sitzung.Mit("videoprg=/nirgends/amcap", Sub(s)
            s.Starten("/patnr=4711", "/copyto=Sono")
            Assert.Equal({"Programm /nirgends/amcap fehlt, Programmabbruch"}, s.Meldungen)
            Assert.True(s.Form.IsDisposed)
        End Sub)
        Sitzung.Mit("dvpfad=/nirgends", Sub(s)
            s.Starten("/patnr=4711", "/copyto=Sono")
            ' The target folder is dvpfad with \Sono\ appended, as the box text shows.
            Assert.Equal({"Zielpfad /nirgends\Sono\ nicht gefunden, Programmabbruch"}, s.Meldungen)
            Assert.True(s.Form.IsDisposed)
        End Sub)
    End Sub
End Class
