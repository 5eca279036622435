' Stands in for System.ServiceProcess.ServiceController, whose GetServices Mono does not implement. It lists this
' machine's services: the system's own as "service --status-all" reports them (named by their init scripts'
' Short-Description), and those that mono-service runs (named by its -n: option, else by their assembly).
Public Class ServiceController
    Public Property ServiceName As String
    Public Property DisplayName As String
    Public Property Status As System.ServiceProcess.ServiceControllerStatus

    Public Shared Function GetServices() As ServiceController()
        Dim services As New List(Of ServiceController)
        Dim info As New ProcessStartInfo("sh", "-c ""service --status-all 2>&1""") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(info)
            ' Lines like " [ + ]  cups": + runs, - stopped, ? unknown
            For Each line In p.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
                Dim name = line.Substring(line.IndexOf("]") + 1).Trim()
                Dim header = IO.File.ReadLines("/etc/init.d/" & name).FirstOrDefault(Function(l) l.StartsWith("# Short-Description:"))
                services.Add(New ServiceController With {.ServiceName = name, .DisplayName = If(header?.Substring(20).Trim(), name),
                    .Status = If(line.Contains("[ + ]"), ServiceProcess.ServiceControllerStatus.Running, ServiceProcess.ServiceControllerStatus.Stopped)})
            Next
        End Using
        For Each folder In IO.Directory.GetDirectories("/proc")
            Dim args() As String
            Try
                args = IO.File.ReadAllText(folder & "/cmdline").Split({ChrW(0)}, StringSplitOptions.RemoveEmptyEntries)
            Catch ex As Exception
                Continue For
            End Try
            Dim options = args.SkipWhile(Function(a) Not a.EndsWith("/mono-service.exe")).Skip(1)
            If Not options.Any() Then Continue For
            Dim name = If(options.FirstOrDefault(Function(a) a.StartsWith("-n:"))?.Substring(3),
                          IO.Path.GetFileNameWithoutExtension(options.First(Function(a) Not a.StartsWith("-"))))
            services.Add(New ServiceController With {.ServiceName = name, .DisplayName = name, .Status = ServiceProcess.ServiceControllerStatus.Running})
        Next
        Return services.ToArray()
    End Function
End Class
