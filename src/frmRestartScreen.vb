''' <summary>
''' Tells the user the program must restart for new settings to apply; Restart starts the program
''' again and ends this one, Exit only ends it.
''' </summary>
Public Class frmRestartScreen

    Private Sub btnRestart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestart.Click
        ' Under Mono the program is an assembly that the mono runtime runs.
        If Type.GetType("Mono.Runtime") Is Nothing Then
            Process.Start(Application.ExecutablePath)
        Else
            Process.Start("mono", """" & Application.ExecutablePath & """")
        End If
        Environment.Exit(0)
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Environment.Exit(0)
    End Sub

End Class
