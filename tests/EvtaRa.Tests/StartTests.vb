Imports System.Diagnostics

Public Class StartTests
    ''' <summary>
    ''' Five levels up from the test output folder, where the 005_EvtaRa start script is looked up.
    ''' </summary>
    Private Shared ReadOnly Root As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../.."))

    <Fact>
    Public Sub StartCommandWithoutLicenceEndsWithItsMessage()
        Dim psi As New ProcessStartInfo("bash", IO.Path.Combine(Root, "005_EvtaRa/run-evtara.sh"))
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        ' Mono's --trace option for MessageBox.Show writes an ENTER line to standard output when
        ' the box opens, which is how the shown message is caught.
        psi.EnvironmentVariables("MONO_ENV_OPTIONS") = "--trace=M:System.Windows.Forms.MessageBox:Show"
        Dim shown As String = Nothing
        Using p = Process.Start(psi)
            Dim until = DateTime.Now.AddSeconds(90)
            ' ReadLine blocks, so the 90-second limit is checked only between lines. The end of
            ' output also stops the wait.
            Do While shown Is Nothing AndAlso DateTime.Now < until
                Dim line = p.StandardOutput.ReadLine()
                If line Is Nothing Then Exit Do
                If line.Contains("ENTER: System.Windows.Forms.MessageBox:Show") Then shown = line
            Loop
            ' The user answers the message box; it may take a moment to show.
            For i = 1 To 30
                ' Without a window manager the keyboard follows the pointer: point at the centred box.
                Process.Start("xdotool", "mousemove 640 512 key Return").WaitForExit()
                ' Each try waits up to one second, so the program gets about 30 seconds to exit
                ' after the box is answered.
                If p.WaitForExit(1000) Then Exit For
            Next
            Assert.True(p.HasExited)
            Assert.Equal(0, p.ExitCode)
        End Using
        Assert.Contains("The license file is not found", shown)
    End Sub

    <Fact>
    Public Sub MainWindowOpensBehindTheCheckWithMenusToolbarsAndAnEmptyMap()
        UI.Run(Sub()
                   Dim main = Program.Start()
                   Assert.True(main.Visible)
                   Assert.Equal(1, contamapa)
                   Dim map = mdlGlobal.frmMapa(0)
                   Assert.True(map.Visible)
                   Assert.Equal(0, map.Map1.Layers.Count)
                   Assert.True(main.MenuBar1.Visible)
                   Assert.True(main.toolbarstandart.IsOpen)
               End Sub)
    End Sub
End Class
