''' <summary>
''' ファイル・INIファイル関連の共通関数
''' </summary>
Module Com05

    ''' <summary>ファイルの存在チェック。0=あり／-1=なし（PI_ShowMsg は呼び出し元が常に False）</summary>
    Public Function Com05_CheckFileExist(ByVal PI_Path As String, ByVal PI_ShowMsg As Boolean) As Integer
        ' Returns 0 when the file exists and -1 otherwise. A directory path also gives -1, because
        ' File.Exists is False for directories.
        Return If(File.Exists(PI_Path), 0, -1)
    End Function

    ''' <summary>
    ''' INIファイルの値を読む。ファイル・セクション・キーがなければ値は "" で戻り値は -1。
    ''' </summary>
    ''' <returns>0=取得／-1=なし</returns>
    Public Function Com05_IniGet(ByVal PI_Path As String, ByVal PI_Section As String, ByVal PI_Key As String, ByRef PO_Value As String) As Integer
        ' PO_Value is cleared first, so every not-found return leaves it as "".
        PO_Value = ""
        If Not File.Exists(PI_Path) Then Return -1
        ' The file is read again on each call, so a read sees any value just written by
        ' Com05_IniSet.
        Dim lines As String() = File.ReadAllLines(PI_Path, Encoding.UTF8)
        ' Only the key position is needed here, so the section end goes to a throwaway ByRef
        ' temporary.
        Dim i As Integer = FindKey(lines, PI_Section, PI_Key, Nothing)
        If i < 0 Then Return -1
        ' The value is everything after the first "=", trimmed. For example, "Server = db=1 "
        ' gives "db=1".
        PO_Value = lines(i).Substring(lines(i).IndexOf("=") + 1).Trim()
        Return 0
    End Function

    ''' <summary>
    ''' INIファイルに値を書く。ファイルやセクションがなければ作る。
    ''' </summary>
    ''' <returns>0=正常／-255=例外</returns>
    Public Function Com05_IniSet(ByVal PI_Path As String, ByVal PI_Section As String, ByVal PI_Key As String, ByVal PI_Value As String) As Integer
        Try
            Dim lines As New List(Of String)
            ' A missing file starts as an empty list, so the write below creates it.
            If File.Exists(PI_Path) Then lines.AddRange(File.ReadAllLines(PI_Path, Encoding.UTF8))
            Dim sectionEnd As Integer
            Dim i As Integer = FindKey(lines, PI_Section, PI_Key, sectionEnd)
            If i >= 0 Then
                ' An existing key line is rewritten as key=value, and its original spacing is
                ' dropped.
                lines(i) = PI_Key & "=" & PI_Value
            Else
                ' When the section does not exist, its header is appended at the end of the file
                ' and the new key goes right after it.
                If sectionEnd < 0 Then
                    lines.Add("[" & PI_Section & "]")
                    sectionEnd = lines.Count - 1
                End If
                ' Inserting after the section's last non-blank line keeps the key inside the
                ' section, ahead of the blank lines before the next header. For example, with
                ' lines "[A]", "x=1", "", "[B]", sectionEnd is 1 and the key is inserted at index
                ' 2.
                lines.Insert(sectionEnd + 1, PI_Key & "=" & PI_Value)
            End If
            ' The whole file is rewritten on each call.
            File.WriteAllLines(PI_Path, lines, Encoding.UTF8)
            Return 0
        Catch ex As Exception
            ' Any exception, such as an I/O or access error, becomes -255 with no message.
            Return -255
        End Try
    End Function

    ''' <summary>
    ''' PI_Section の PI_Key の行の位置（なければ -1）。PO_SectionEnd にはそのセクションの最後の行の
    ''' 位置（セクションがなければ -1）を返す。
    ''' </summary>
    Private Function FindKey(ByVal lines As IList(Of String), ByVal PI_Section As String, ByVal PI_Key As String, ByRef PO_SectionEnd As Integer) As Integer
        ' Lines before the first header belong to the section "", so they match only when
        ' PI_Section is "".
        Dim section As String = ""
        PO_SectionEnd = -1
        For i As Integer = 0 To lines.Count - 1
            Dim s As String = lines(i).Trim()
            ' The name between the brackets is compared as written, with case, against PI_Section.
            If s.StartsWith("[") AndAlso s.EndsWith("]") Then
                section = s.Substring(1, s.Length - 2)
            ElseIf section = PI_Section AndAlso s.Contains("=") AndAlso s.Substring(0, s.IndexOf("=")).Trim() = PI_Key Then
                Return i
            End If
            ' Tracks the last non-blank line of the section, the header included, so an empty
            ' section gives the header's index. It is complete only when the key is not found,
            ' which is the only case where Com05_IniSet uses it.
            If section = PI_Section AndAlso s <> "" Then PO_SectionEnd = i
        Next
        Return -1
    End Function

    ''' <summary>Com05_IniGet の別名</summary>
    Public Function IniGet(ByVal PI_Path As String, ByVal PI_Section As String, ByVal PI_Key As String, ByRef PO_Value As String) As Integer
        Return Com05_IniGet(PI_Path, PI_Section, PI_Key, PO_Value)
    End Function

    ''' <summary>Com05_IniSet の別名</summary>
    Public Function IniSet(ByVal PI_Path As String, ByVal PI_Section As String, ByVal PI_Key As String, ByVal PI_Value As String) As Integer
        Return Com05_IniSet(PI_Path, PI_Section, PI_Key, PI_Value)
    End Function

End Module
