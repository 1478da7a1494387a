' Stand-in, compiled into eNotice off Windows only, for the shell's opening of an address that
' Process.Start(fileName) does on Windows: on Debian's Mono 6.8 that call finds xdg-open on PATH and
' never runs it ("Cannot find the specified file"). This Process, in eNotice's root namespace, takes
' the place of System.Diagnostics.Process in frmNotice and frmPreferences: an http or https address
' is handed to xdg-open itself; any other file name starts as before.
Public Class Process
    Inherits System.Diagnostics.Process

    Public Shared Overloads Function Start(ByVal fileName As String) As Process
        Dim started As New Process()
        started.StartInfo.FileName = fileName
        If fileName.StartsWith("http://", StringComparison.OrdinalIgnoreCase) OrElse fileName.StartsWith("https://", StringComparison.OrdinalIgnoreCase) Then
            started.StartInfo.FileName = "xdg-open"
            started.StartInfo.Arguments = """" & fileName & """"
            started.StartInfo.UseShellExecute = False
        End If
        started.Start()
        Return started
    End Function
End Class
