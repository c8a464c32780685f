''' <summary>
''' Reads and writes the keys of an INI file in plain managed code. A missing file, section or key
''' reads as ""; a write replaces the key in its section, or adds the key (and the section).
''' </summary>
Public Class CIniAccess
    Public Function INIRead(ByVal INIPath As String, ByVal Section As String, ByVal Key As String) As String
        If Not IO.File.Exists(INIPath) Then Return ""
        Dim lines As New List(Of String)(IO.File.ReadAllLines(INIPath))
        Dim lint_行 As Integer = FindKey(lines, Section, Key, Nothing)
        If lint_行 < 0 Then Return ""
        Return lines(lint_行).Substring(lines(lint_行).IndexOf("=") + 1).Trim
    End Function

    Public Sub INIWrite(ByVal INIPath As String, ByVal Section As String, ByVal Key As String, ByVal Value As String)
        Dim lines As New List(Of String)
        If IO.File.Exists(INIPath) Then lines.AddRange(IO.File.ReadAllLines(INIPath))
        Dim lint_节尾 As Integer
        Dim lint_行 As Integer = FindKey(lines, Section, Key, lint_节尾)
        If lint_行 >= 0 Then
            lines(lint_行) = Key & "=" & Value
        Else
            If lint_节尾 < 0 Then
                lines.Add("[" & Section & "]")
                lint_节尾 = lines.Count
            End If
            lines.Insert(lint_节尾, Key & "=" & Value)
        End If
        IO.File.WriteAllLines(INIPath, lines)
    End Sub

    ''' <summary>
    ''' Returns the line of the key in the section, or -1. lint_节尾 gets the line after the
    ''' section's last key, or -1 when the section is missing.
    ''' </summary>
    Private Function FindKey(ByVal lines As List(Of String), ByVal Section As String, ByVal Key As String, ByRef lint_节尾 As Integer) As Integer
        Dim lbln_在节内 As Boolean = False
        lint_节尾 = -1
        For i As Integer = 0 To lines.Count - 1
            Dim lstr_行 As String = lines(i).Trim
            If lstr_行.StartsWith("[") And lstr_行.EndsWith("]") Then
                lbln_在节内 = String.Compare(lstr_行.Substring(1, lstr_行.Length - 2).Trim, Section, True) = 0
                If lbln_在节内 Then lint_节尾 = i + 1
            ElseIf lbln_在节内 And lstr_行.Contains("=") Then
                lint_节尾 = i + 1
                If String.Compare(lstr_行.Substring(0, lstr_行.IndexOf("=")).Trim, Key, True) = 0 Then Return i
            End If
        Next
        Return -1
    End Function
End Class
