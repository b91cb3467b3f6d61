''' <summary>
''' 起動処理。ライセンスダイアログを先に表示し、キーが一致したとき (Run_SW = 0) だけカレンダーを開く。
''' </summary>
Module Program

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment for the dialog and the message loop that run
    ''' on this thread.
    ''' </summary>
    <STAThread>
    Public Sub Main()

        Application.EnableVisualStyles()
        ' 一致するキーで閉じられるまでは不一致とする (Alt+F4 で閉じても終了する)
        INI_write.Run_SW = 2
        Using Dialog As New frmDialogs
            Dialog.ShowDialog()
        End Using
        If INI_write.Run_SW = 0 Then
            Application.Run(New Form1)
        End If

    End Sub

End Module
