Module Split2
    '区切り文字で分割し、空の要素を除く Public Function
    '（Jw_cadの hp、hcc 行は空白が続くことがある）

    Public Function SplitWithoutEmpty(ByVal strText As String, ByVal strDelimiter As String) As String()
        Return strText.Split(New String() {strDelimiter}, StringSplitOptions.RemoveEmptyEntries)
    End Function
End Module
