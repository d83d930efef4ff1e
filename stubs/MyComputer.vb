' Stand-ins for two members of My.Computer that Mono's Visual Basic runtime gets wrong on Linux:
' FileSystem.DeleteFile throws for every file, and Keyboard.SendKeys reaches only this program's
' own windows, never IrfanView.
Namespace My
    Partial Class MyComputer
        Public Shadows ReadOnly Property FileSystem As New Dateisystem
        Public Shadows ReadOnly Property Keyboard As New Tastatur
    End Class

    ''' <summary>The members of My.Computer.FileSystem that Form1 calls, handed on to FileIO.FileSystem.</summary>
    Public Class Dateisystem
        Public Sub CreateDirectory(ByVal ordner As String)
            FileIO.FileSystem.CreateDirectory(ordner)
        End Sub

        Public Function GetFiles(ByVal ordner As String, ByVal suche As FileIO.SearchOption, ParamArray ByVal muster() As String) As ObjectModel.ReadOnlyCollection(Of String)
            Return FileIO.FileSystem.GetFiles(ordner, suche, muster)
        End Function

        Public Sub DeleteFile(ByVal datei As String, ByVal anzeige As FileIO.UIOption, ByVal papierkorb As FileIO.RecycleOption)
            FileIO.FileSystem.DeleteFile(datei, anzeige, papierkorb)
        End Sub
    End Class

    ''' <summary>
    ''' SendKeys typed on the X display with xdotool: ^ % + before a key hold Ctrl, Alt and
    ''' Shift down around it, {F1} to {F12} name a key, any other character is typed as it is.
    ''' Held keys go down and up on their own, as a hand does: pressed in one chord, a key
    ''' that another program grabs (IrfanView's capture key) leaves Ctrl down for Mono.
    ''' </summary>
    Public Class Tastatur
        Public Sub SendKeys(ByVal keys As String, ByVal wait As Boolean)
            Dim tasten As String = ""
            Dim halten As String = ""
            Dim i As Integer = 1
            Do While i <= Len(keys)
                Dim zeichen As String = Mid(keys, i, 1)
                If zeichen = "^" Then
                    halten = halten & "+ctrl"
                ElseIf zeichen = "%" Then
                    halten = halten & "+alt"
                ElseIf zeichen = "+" Then
                    halten = halten & "+shift"
                Else
                    If zeichen = "{" AndAlso InStr(i, keys, "}") > i + 1 Then
                        zeichen = Mid(keys, i + 1, InStr(i, keys, "}") - i - 1)
                        i = InStr(i, keys, "}")
                    Else
                        zeichen = "0x" & Hex(AscW(zeichen))
                    End If
                    If halten = "" Then
                        tasten = tasten & " key " & zeichen
                    Else
                        tasten = tasten & " keydown " & Mid(halten, 2) & " key " & zeichen & " keyup " & Mid(halten, 2)
                    End If
                    halten = ""
                End If
                i = i + 1
            Loop
            Dim xdotool As Process = Process.Start("xdotool", tasten)
            If wait Then xdotool.WaitForExit()
        End Sub
    End Class
End Namespace
