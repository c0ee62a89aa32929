<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests
    <Fact>
    Public Sub ProgramStartsAndKeepsRunning()
        ' The test assembly's reference to Nx2set leads to the program's own assembly file.
        Dim exe As String = GetType(Nx2set).Assembly.Location
        Using program As Process = Process.Start("mono", """" & exe & """")
            ' A start that works keeps the program running past 4 seconds, after which it is
            ' killed.
            Dim exited As Boolean = program.WaitForExit(4000)
            If Not exited Then program.Kill()
            ' ExitCode is read only when the process has exited.
            Assert.False(exited, "the program exited at start with code " & If(exited, program.ExitCode, 0))
        End Using
    End Sub

    <Fact>
    Public Sub InfoShowsAndHidesThePanel()
        Using form As New Nx2set()
            form.Show()
            ' Handles pending messages before the sizes and visibility are checked.
            Application.DoEvents()
            Dim info As CheckBox = form.Controls("cbxInfo")
            Dim panel As Label = form.Controls("lblInfo")
            Assert.False(panel.Visible)
            ' 160 is the collapsed height and 330 the height with the panel open.
            Assert.Equal(160, form.Height)

            info.Checked = True
            Assert.True(panel.Visible)
            Assert.Contains("_INVERT.set", panel.Text)
            Assert.Equal(330, form.Height)

            info.Checked = False
            Assert.False(panel.Visible)
            Assert.Equal(160, form.Height)
        End Using
    End Sub
End Class
