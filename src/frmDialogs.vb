' On OK, compares the typed key with fixed text. A match passes it to INI_write.WriteIni for
' calen.ini in the startup folder and sets Run_SW to 0; otherwise Run_SW is 2. Either way the form
' then closes.
Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic

Friend Class frmDialogs

    Private Sub OK_cmd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK_cmd.Click

        If PwdKey.Text = "LICENSE-KEY-PLACEHOLDER" Then
            INI_write.WriteIni("Passwd", "Prompt", "LICENSE-KEY-PLACEHOLDER", Application.StartupPath & "\calen.ini")
            INI_write.Run_SW = 0
        Else
            INI_write.Run_SW = 2
        End If
        Me.Close()

    End Sub

End Class
