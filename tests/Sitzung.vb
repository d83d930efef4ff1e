''' <summary>
''' One start of Form1 as the practice system makes it, in a run folder of its own with the
''' stand-ins of stubs/: the ini, the temp folder and the target folder dv\Sono. It answers the
''' boxes and the name dialog that come up, and ends what the start left running.
''' </summary>
Public Class Sitzung
    Implements IDisposable

    Public Shared ReadOnly Bin As String = AppDomain.CurrentDomain.BaseDirectory & "/"
    Public ReadOnly Ordner As String = Path.Combine(Path.GetTempPath(), "sono-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Temp As String = Ordner & "/temp/"
    Public ReadOnly Ziel As String = Ordner & "/dv/Sono/"
    Public Form As Form1
    ' The texts of the boxes that came up, and the answers they get (OK when none is queued).
    Public ReadOnly Meldungen As New List(Of String)
    Public ReadOnly Antworten As New Queue(Of DialogResult)
    ' What is typed after the text that the name dialog holds; Nothing presses Esc there.
    Public ReadOnly Namen As New Queue(Of String)
    Public ReadOnly Vorbelegt As New List(Of String)
    Private WithEvents Uhr As New Timer With {.Interval = 100}
    Private ReadOnly beantwortet As New HashSet(Of Form)

    Public Sub New(ByVal ini As String)
        Directory.CreateDirectory(Ordner & "/c:/david/sono")
        Directory.CreateDirectory(Temp)
        Directory.CreateDirectory(Ziel)
        File.WriteAllText(Ordner & "/c:/david/sono/sono-zenravik.ini", "irfanview=" & Bin & "i_view32" & vbLf &
            "videoprg=" & Bin & "amcap" & vbLf & "sonotemp=" & Temp & vbLf & "dvpfad=" & Ordner & "/dv" & vbLf &
            "testmode=0" & vbLf & "iviewsnap=STRG+F11" & vbLf & "fusskey=STRG+F12" & vbLf & ini)
        File.WriteAllText(Bin & "i_view32.ini", "taste=Control+F11" & vbLf & "ordner=" & Temp & vbLf)
        Environment.CurrentDirectory = Ordner
        Uhr.Start()
    End Sub

    ''' <summary>
    ''' Runs a test with its session on a thread of its own, as Application.Exit ends every
    ''' message loop of the thread that calls it.
    ''' </summary>
    Public Shared Sub Mit(ByVal ini As String, ByVal test As Action(Of Sitzung))
        Dim fehler As Exception = Nothing
        Dim faden As New Threading.Thread(
            Sub()
                Try
                    Using s As New Sitzung(ini)
                        test(s)
                    End Using
                Catch ex As Exception
                    fehler = ex
                End Try
            End Sub)
        faden.Start()
        faden.Join()
        If fehler IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(fehler).Throw()
    End Sub

    Public Sub Starten(ParamArray ByVal argumente() As String)
        Form = New Form1()
        Form.commandlineargs = argumente
        Form.Show()
    End Sub

    Public Function Text(ByVal name As String) As String
        Return Form.Controls(name).Text
    End Function

    Public Sub Klicken(ByVal name As String)
        CType(Form.Controls(name), Button).PerformClick()
    End Sub

    ''' <summary>Lets the program run until the condition holds, at most sekunden.</summary>
    Public Function Warten(ByVal bedingung As Func(Of Boolean), Optional ByVal sekunden As Double = 15) As Boolean
        Dim ende As Date = Now.AddSeconds(sekunden)
        Do Until bedingung() OrElse Now > ende
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return bedingung()
    End Function

    Public Shared Sub Ausfuehren(ByVal programm As String, ByVal argumente As String)
        Process.Start(programm, argumente).WaitForExit()
    End Sub

    Public Sub Bild(ByVal name As String)
        Ausfuehren("convert", "-size 40x30 xc:gray -depth 8 " & Temp & name)
    End Sub

    Public Function Tifs() As String()
        Return Directory.GetFiles(Temp, "*.tif")
    End Function

    Private Sub Uhr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Uhr.Tick
        beantwortet.RemoveWhere(Function(f) Not f.Visible)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If Not f.Visible OrElse Not beantwortet.Add(f) Then Continue For
            If TypeOf f Is Eingabebox Then
                Dim feld As Control = f.Controls("TextBox1")
                Vorbelegt.Add(feld.Text)
                Dim name As String = Namen.Dequeue()
                If name Is Nothing Then
                    Dim mitte As Point = f.PointToScreen(New Point(f.Width \ 2, 10))
                    Ausfuehren("xdotool", "mousemove " & mitte.X & " " & mitte.Y & " key Escape")
                Else
                    feld.Text = feld.Text & name
                    CType(f.Controls("Button1"), Button).PerformClick()
                End If
            ElseIf f.GetType().Name = "MessageBoxForm" Then
                Meldungen.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                f.DialogResult = If(Antworten.Count > 0, Antworten.Dequeue(), DialogResult.OK)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Uhr.Stop()
        If Form IsNot Nothing Then Form.Dispose()
        For Each p As Process In Process.GetProcessesByName("amcap")
            p.Kill()
        Next
        Ausfuehren(Bin & "i_view32", "/killmesoftly")
        Environment.CurrentDirectory = Bin
        Directory.Delete(Ordner, True)
    End Sub
End Class
