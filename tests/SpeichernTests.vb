''' <summary>
''' Checks Button1, which puts the TIFs taken into one PDF in dv/Sono, names it through the name
''' dialog and ends the program. The dialog is answered from Namen, whose text is appended to what
''' the field holds. Vorbelegt records that prefill each time the dialog opens. The /datformat
''' argument sets the prefill: TMJ1 gives day-month-year, time, PNr_ and the patient number, while
''' TMJ0 and JMT2 leave the field empty. With JMT2 a year-first stamp still goes into the file name.
''' </summary>
Public Class SpeichernTests
    Private Shared Function Seiten(ByVal pdf As String) As String
        Dim info As Process = Process.Start(New ProcessStartInfo("pdfinfo", pdf) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' pdfinfo prints a line such as Pages: 2. The page count is the text after the six
        ' characters of Pages:, trimmed.
        Return info.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.None).First(Function(zeile) zeile.StartsWith("Pages:")).Substring(6).Trim()
    End Function

    <Fact>
    Public Sub Speichern_Datregel1_kopiertEinPdfAllerBilder_undEndet()
        Sitzung.Mit("", Sub(s)
            s.Starten("/patnr=4711", "/copyto=Sono", "/datformat=TMJ1")
            s.Bild("a.tif")
            s.Bild("b.tif")
            s.Namen.Enqueue("Befund")
            s.Klicken("Button1")
            Dim pdf As String = Assert.Single(Directory.GetFiles(s.Ziel))
            Assert.Matches("^\d\d-\d\d-\d{4}_\d\d-\d\d-\d\d_PNr_4711_$", s.Vorbelegt.Single())
            Assert.Equal(s.Vorbelegt(0) & "Befund.pdf", Path.GetFileName(pdf))
            Assert.Equal(Format(Now, "dd-MM-yyyy"), Strings.Left(s.Vorbelegt(0), 10))
            ' Two TIFs were taken, so the PDF must hold two pages.
            Assert.Equal("2", Seiten(pdf))
            Assert.True(s.Form.IsDisposed)
        End Sub)
    End Sub

    <Theory>
    <InlineData("TMJ0", "^Befund\.pdf$")>
    <InlineData("JMT2", "^\d{4}-\d\d-\d\d_\d\d-\d\d-\d\d_PNr_4711_Befund\.pdf$")>
    Public Sub Speichern_Datregel0und2_benennenDasPdf(ByVal datformat As String, ByVal muster As String)
        Sitzung.Mit("", Sub(s)
            s.Starten("/patnr=4711", "/copyto=Sono", "/datformat=" & datformat)
            s.Bild("a.tif")
            s.Namen.Enqueue("Befund")
            s.Klicken("Button1")
            ' A single empty entry means the dialog opened once, with an empty field.
            Assert.Equal({""}, s.Vorbelegt)
            Assert.Matches(muster, Path.GetFileName(Assert.Single(Directory.GetFiles(s.Ziel))))
        End Sub)
    End Sub

    <Fact>
    Public Sub Speichern_vorhandenerName_fragtErneut()
        Sitzung.Mit("", Sub(s)
            File.WriteAllText(s.Ziel & "Befund.pdf", "alt")
            s.Starten("/patnr=4711", "/copyto=Sono", "/datformat=TMJ0")
            s.Bild("a.tif")
            s.Namen.Enqueue("Befund")
            ' The first answer meets the existing Befund.pdf, so a box refuses it and the dialog
            ' reopens holding Befund. The queued 2 is appended to that, which gives Befund2.pdf
            ' and leaves the old file untouched.
            s.Namen.Enqueue("2")
            s.Klicken("Button1")
            Assert.Equal({"", "Befund"}, s.Vorbelegt)
            Assert.Contains(s.Meldungen, Function(text) text.StartsWith("Dateiname Befund.pdf bereits vorhanden"))
            Assert.Equal("alt", File.ReadAllText(s.Ziel & "Befund.pdf"))
            Assert.True(File.Exists(s.Ziel & "Befund2.pdf"))
        End Sub)
    End Sub

    <Fact>
    Public Sub Speichern_Esc_endetOhneKopie()
        Sitzung.Mit("", Sub(s)
            s.Starten("/patnr=4711", "/copyto=Sono", "/datformat=TMJ1")
            s.Bild("a.tif")
            ' Nothing makes the session press Escape in the dialog instead of typing a name. The
            ' program must then end with nothing copied.
            s.Namen.Enqueue(Nothing)
            s.Klicken("Button1")
            Assert.True(s.Form.IsDisposed)
            Assert.Empty(Directory.GetFiles(s.Ziel))
        End Sub)
    End Sub

    <Fact>
    Public Sub Speichern_verweigert_imTestmodus_undOhneBilder()
        ' With testmode=1 in the ini, Label3 shows 1 and saving is refused with a box.
        Sitzung.Mit("testmode=1", Sub(s)
            s.Starten("/patnr=4711", "/copyto=Sono", "/datformat=TMJ1")
            Assert.Equal("1", s.Text("Label3"))
            s.Bild("a.tif")
            s.Klicken("Button1")
            Assert.StartsWith("Programm wurde im Testmodus gestartet.", s.Meldungen.Last())
            Assert.False(s.Form.IsDisposed)
        End Sub)
        ' Without any TIF, saving is refused with a box. The form stays open and nothing is
        ' copied.
        Sitzung.Mit("", Sub(s)
            s.Starten("/patnr=4711", "/copyto=Sono", "/datformat=TMJ1")
            s.Klicken("Button1")
            Assert.Equal("Keine Sonobilder vorhanden", s.Meldungen.Last())
            Assert.False(s.Form.IsDisposed)
            Assert.Empty(Directory.GetFiles(s.Ziel))
        End Sub)
    End Sub
End Class
