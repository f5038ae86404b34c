' Stand-in for System.Diagnostics.Process.Start(url), the one member of Process that the program calls (to open
' web pages). Mono 6.8's shell execute no longer hands a URL to xdg-open (it throws "Cannot find the specified
' file"), so this asks xdg-open (Debian's xdg-utils) directly; xdg-open then starts the browser that BROWSER names.
Namespace Global.System.Diagnostics

    Friend NotInheritable Class Process

        Public Shared Function Start(ByVal FileName As String) As Object
            Dim Info As New ProcessStartInfo("xdg-open", """" & FileName.Replace("""", "\""") & """")
            Info.UseShellExecute = False
            Dim Runtime As Type = GetType(ProcessStartInfo).Assembly.GetType("System.Diagnostics.Process")
            Return Runtime.GetMethod("Start", New Type() {GetType(ProcessStartInfo)}).Invoke(Nothing, New Object() {Info})
        End Function

    End Class

End Namespace
