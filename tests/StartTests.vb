' The licence dialog and the INI file behind the start. Tests start behind the dialog: they type
' wrong keys only.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Run_SW and the startup folder's INI file are shared by every test, which is why the assembly
''' attribute above runs them one at a time.
''' </summary>
Public Class StartTests

    <Theory>
    <InlineData("wrong-key")>
    <InlineData("")>
    Public Sub WrongKeyClosesDialogWithoutWritingIni(key As String)
        Dim IniPath As String = Application.StartupPath & "\calen.ini"
        ' Starting from 0 shows that the wrong key itself sets 2, rather than a leftover value.
        Calender.INI_write.Run_SW = 0
        Using Dialog As New Calender.frmDialogs
            Dialog.Show()
            Dialog.PwdKey.Text = key
            Dialog.OK_cmd.PerformClick()
            Assert.Equal(2, Calender.INI_write.Run_SW)
            ' A wrong key closes and disposes the dialog; the Dispose at End Using then runs on a
            ' form that is already disposed.
            Assert.True(Dialog.IsDisposed)
        End Using
        Assert.False(System.IO.File.Exists(IniPath))
    End Sub

    <Fact>
    Public Sub WriteIniCreatesThenReplacesKeepingOtherLines()
        Dim IniPath As String = System.IO.Path.GetTempFileName()
        ' GetTempFileName creates an empty file, so deleting it makes the first WriteIni take the
        ' path where the file does not exist.
        System.IO.File.Delete(IniPath)
        Try
            Calender.INI_write.WriteIni("Passwd", "Prompt", "a", IniPath)
            Assert.Equal({"[Passwd]", "Prompt=a"}, System.IO.File.ReadAllLines(IniPath))

            Calender.INI_write.WriteIni("Next", "Prompt", "n", IniPath)
            Calender.INI_write.WriteIni("Passwd", "Other", "1", IniPath)
            Calender.INI_write.WriteIni("Passwd", "Prompt", "b", IniPath)
            ' "Prompt=b" replaces its line in place, and "Other=1" goes in just before "[Next]",
            ' so the earlier order holds.
            Assert.Equal({"[Passwd]", "Prompt=b", "Other=1", "[Next]", "Prompt=n"}, System.IO.File.ReadAllLines(IniPath))
        Finally
            System.IO.File.Delete(IniPath)
        End Try
    End Sub

End Class
