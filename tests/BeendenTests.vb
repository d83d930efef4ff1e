''' <summary>
''' Checks Button2 through the boxes it raises, whose answers come from Antworten in the order
''' queued. The session's timer hands them out and answers OK when the queue is empty. Two Yes
''' answers end the session: the form is disposed and dv/Sono stays empty although a picture was
''' taken. A No to the first box, or Yes then No, leaves the form open, and Label1 keeps counting
''' each new TIF in the temp folder.
''' </summary>
Public Class BeendenTests
    <Fact>
    Public Sub Beenden_JaJa_endetOhneKopie()
        Sitzung.Mit("", Sub(s)
            s.Starten("/patnr=4711", "/copyto=Sono")
            s.Bild("a.tif")
            s.Antworten.Enqueue(DialogResult.Yes)
            s.Antworten.Enqueue(DialogResult.Yes)
            s.Klicken("Button2")
            Assert.True(s.Form.IsDisposed)
            Assert.Empty(Directory.GetFiles(s.Ziel))
        End Sub)
    End Sub

    <Fact>
    Public Sub Beenden_einNein_laesstWeiterAufnehmen()
        Sitzung.Mit("", Sub(s)
            s.Starten("/patnr=4711", "/copyto=Sono")
            s.Antworten.Enqueue(DialogResult.No)
            s.Klicken("Button2")
            s.Bild("a.tif")
            Assert.True(s.Warten(Function() s.Text("Label1") = "1"))
            s.Antworten.Enqueue(DialogResult.Yes)
            s.Antworten.Enqueue(DialogResult.No)
            s.Klicken("Button2")
            s.Bild("b.tif")
            Assert.True(s.Warten(Function() s.Text("Label1") = "2"))
            Assert.False(s.Form.IsDisposed)
        End Sub)
    End Sub

    <Fact>
    Public Sub Vorschau_startetExplorerMitDemTempordner()
        Sitzung.Mit("", Sub(s)
            ' An explorer.exe of the test's own, first on PATH, writes down its argument.
            File.WriteAllText(s.Ordner & "/explorer.exe", "#!/bin/sh" & vbLf & "echo ""$1"" > " & s.Ordner & "/ordner" & vbLf)
            Sitzung.Ausfuehren("chmod", "+x " & s.Ordner & "/explorer.exe")
            Dim pfad As String = Environment.GetEnvironmentVariable("PATH")
            Environment.SetEnvironmentVariable("PATH", s.Ordner & ":" & pfad)
            s.Starten("/patnr=4711")
            s.Klicken("Button3")
            Environment.SetEnvironmentVariable("PATH", pfad)
            Assert.True(s.Warten(Function() File.Exists(s.Ordner & "/ordner")))
            ' echo leaves a newline, which Trim removes. A slash is added because Temp ends in
            ' one, and GetFullPath brings both paths to the same form before they are compared.
            Assert.Equal(Path.GetFullPath(s.Temp), Path.GetFullPath(File.ReadAllText(s.Ordner & "/ordner").Trim()) & "/")
        End Sub)
    End Sub
End Class
