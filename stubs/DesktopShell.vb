' Stand-in for the shell-execute part of System.Diagnostics.Process.Start(fileName) under Mono:
' Mono 6.8 finds xdg-open for a document or URL but never runs it, so opening a file, the user
' guide or a mailto: link fails there. This hands the path or URL to the desktop opener, xdg-open.
Namespace DesktopShell

    Public Class Process

        Public Shared Function Start(ByVal fileName As String) As System.Diagnostics.Process
            ' One argument in double quotes; inside them \, ", $ and ` are escaped.
            Dim quoted As String = fileName.Replace("\", "\\").Replace("""", "\""").Replace("$", "\$").Replace("`", "\`")
            Dim info As New System.Diagnostics.ProcessStartInfo("xdg-open", """" & quoted & """")
            info.UseShellExecute = False
            Return System.Diagnostics.Process.Start(info)
        End Function
    End Class
End Namespace
