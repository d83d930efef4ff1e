''' <summary>
''' Stand-in for the COM object WScript.Shell, which Form1_Load creates with CreateObject. There
''' is no COM under Mono; the Visual Basic runtime makes this class for the ProgId. Form1 calls
''' none of its members.
''' </summary>
<ProgId("WScript.Shell")>
Public Class WScriptShell
End Class
