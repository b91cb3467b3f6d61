''' <summary>
''' INI ファイルへの書き込みと、ライセンスキー確認の結果 (Run_SW: 0 は一致、2 は不一致)。
''' </summary>
Module INI_write

    ''' <summary>
    ''' Main sets this before the dialog opens and reads it after the dialog closes, so the value
    ''' only decides anything once the dialog is gone.
    ''' </summary>
    Public Run_SW As Integer

    ''' <summary>
    ''' FileName の [Section] に Key=Value を書き込む。ファイルやセクションが無ければ作り、キーが
    ''' あれば値を置き換える。他の行はそのまま残す。
    ''' </summary>
    Public Sub WriteIni(ByVal Section As String, ByVal Key As String, ByVal Value As String, ByVal FileName As String)

        Dim Lines As New List(Of String)
        If System.IO.File.Exists(FileName) Then Lines.AddRange(System.IO.File.ReadAllLines(FileName))

        Dim SectionFound As Boolean = False
        ' Starting at the end of the list means a key for the last section in the file is appended
        ' after that section's final line.
        Dim InsertAt As Integer = Lines.Count
        Dim xx As Integer
        For xx = 0 To Lines.Count - 1
            Dim Line As String = Lines(xx).Trim()
            If Line.StartsWith("[") AndAlso Line.EndsWith("]") Then
                ' 対象セクションの次のセクションの前に追加する
                If SectionFound Then
                    InsertAt = xx
                    Exit For
                End If
                ' The header is trimmed and compared without regard to case, so "[ passwd ]"
                ' matches "Passwd"; the flag is only ever cleared before the target section is
                ' found, because finding the next header exits the loop.
                SectionFound = String.Equals(Line.Substring(1, Line.Length - 2).Trim(), Section, StringComparison.OrdinalIgnoreCase)
            ElseIf SectionFound AndAlso Line.Contains("=") AndAlso
                String.Equals(Line.Substring(0, Line.IndexOf("=")).Trim(), Key, StringComparison.OrdinalIgnoreCase) Then
                ' Only the first matching key is replaced, and the line is rebuilt from the
                ' caller's Key, so any indentation or different casing of that line is lost.
                Lines(xx) = Key & "=" & Value
                System.IO.File.WriteAllLines(FileName, Lines)
                Exit Sub
            End If
        Next xx

        ' With no such section, or no file at all, the header goes at the end and the key directly
        ' after it; for a missing file the result is "[Passwd]", "Prompt=a".
        If Not SectionFound Then
            Lines.Add("[" & Section & "]")
            InsertAt = Lines.Count
        End If
        Lines.Insert(InsertAt, Key & "=" & Value)
        System.IO.File.WriteAllLines(FileName, Lines)

    End Sub

End Module
