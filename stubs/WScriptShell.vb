' Stand-in for the Windows scripting host object that CreateObject("WScript.Shell") gives.
Imports System.Runtime.InteropServices

<ProgId("WScript.Shell")> Public Class clsWScriptShell
    Public Function SpecialFolders(ByVal strCarpeta As String) As String
        Return Environment.GetFolderPath(CType([Enum].Parse(GetType(Environment.SpecialFolder), strCarpeta), Environment.SpecialFolder))
    End Function
End Class
