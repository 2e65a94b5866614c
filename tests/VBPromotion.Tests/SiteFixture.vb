Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Lays out and starts the site with 006_VBPromotion/run-site.sh (fastcgi-mono-server4 behind
''' nginx on 127.0.0.1, free ports, a fresh folder and an empty Mono registry store, so the two
''' HKLM keys that Welcome reads are absent), and stops it when the tests are done.
''' </summary>
Public Class SiteFixture
    Implements IDisposable

    ''' <summary>
    ''' SiteDir is the "site" folder inside a per-run work folder that also holds the registry
    ''' store, and Dispose deletes that whole work folder.
    ''' </summary>
    Public ReadOnly SiteDir As String
    Public ReadOnly BaseUrl As String
    Private ReadOnly _script As String
    Private ReadOnly _env As New Dictionary(Of String, String)

    Public Sub New()
        Dim dir As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        ' Climbs from the test assemblies' folder through its parents until one contains
        ' 006_VBPromotion/run-site.sh, so the tests run from any build output depth.
        Do Until File.Exists(Path.Combine(dir.FullName, "006_VBPromotion", "run-site.sh"))
            dir = dir.Parent
        Loop
        _script = Path.Combine(dir.FullName, "006_VBPromotion", "run-site.sh")
        ' The "N" format writes the GUID as 32 hex digits without hyphens, giving each fixture a
        ' fresh folder of its own.
        Dim work As String = Path.Combine(Path.GetTempPath(), "vbpromotion-tests-" & Guid.NewGuid().ToString("N"))
        SiteDir = Path.Combine(work, "site")
        ' Two separate free ports are taken: this one for the public address and VBP_PORT, the
        ' next for VBP_FCGI_PORT.
        Dim port As Integer = FreePort()
        BaseUrl = "http://127.0.0.1:" & port & "/"
        _env("VBP_PORT") = port.ToString()
        _env("VBP_FCGI_PORT") = FreePort().ToString()
        _env("VBP_SITE_DIR") = SiteDir
        _env("VBP_DLL") = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "VBPromotion.dll")
        _env("MONO_REGISTRY_PATH") = Path.Combine(work, "registry")
        Directory.CreateDirectory(_env("MONO_REGISTRY_PATH"))
        RunScript("start")

        ' The first request of each page compiles it, which takes a while under Mono.
        Using client As New Http.HttpClient With {.Timeout = TimeSpan.FromMinutes(3)}
            ' Polls ReadMe.aspx every half second and swallows the errors raised while the server
            ' comes up; after three minutes without a success status the constructor throws.
            Dim deadline As DateTime = DateTime.Now.AddMinutes(3)
            Do
                Try
                    If client.GetAsync(BaseUrl & "ReadMe.aspx").Result.IsSuccessStatusCode Then Exit Do
                Catch ex As Exception
                End Try
                If DateTime.Now > deadline Then Throw New TimeoutException("The site did not answer at " & BaseUrl)
                Threading.Thread.Sleep(500)
            Loop
        End Using
    End Sub

    Private Shared Function FreePort() As Integer
        ' Binding to port 0 lets the OS choose an unused loopback port, which is read back and
        ' then released for the script's servers to bind.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Return port
    End Function

    Private Sub RunScript(ByVal command As String)
        ' The script path is quoted so a folder with spaces stays one bash argument, and every
        ' _env entry becomes an environment variable of the child.
        Dim info As New ProcessStartInfo("bash", """" & _script & """ " & command)
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        info.RedirectStandardError = True
        For Each pair In _env
            info.EnvironmentVariables(pair.Key) = pair.Value
        Next
        Using p As Process = Process.Start(info)
            ' Standard output is read to its end before standard error, and the combined text goes
            ' into the exception when the script exits non-zero.
            Dim output As String = p.StandardOutput.ReadToEnd() & p.StandardError.ReadToEnd()
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New InvalidOperationException("run-site.sh " & command & " failed: " & output)
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        RunScript("stop")
        ' The site is stopped before its folder is deleted, and an IOException while deleting is
        ' ignored so cleanup does not fail the run.
        Try
            Directory.Delete(Path.GetDirectoryName(SiteDir), True)
        Catch ex As IOException
        End Try
    End Sub
End Class
