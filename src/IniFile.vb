''' <summary>
''' Reads a settings file of [SECTION] headers and KEY=VALUE lines. Section and key names match
''' whatever their case.
''' </summary>
Public Class IniFile

    Private ReadOnly path As String

    Public Sub New(ByVal path As String)
        Me.path = path
    End Sub

    Public Function IsCFGFileExist() As Boolean
        Return System.IO.File.Exists(path)
    End Function

    ''' <summary>
    ''' A key present with an empty value gives ""; a missing key or section gives the default.
    ''' </summary>
    Public Function GetString(ByVal section As String, ByVal key As String, ByVal defaultValue As String) As String
        Dim currentSection As String = ""
        For Each line As String In System.IO.File.ReadAllLines(path)
            line = line.Trim
            If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                currentSection = line.Substring(1, line.Length - 2).Trim
            ElseIf line.Contains("=") AndAlso String.Compare(currentSection, section, True) = 0 AndAlso String.Compare(line.Split("="c)(0).Trim, key, True) = 0 Then
                Return line.Substring(line.IndexOf("="c) + 1).Trim
            End If
        Next
        Return defaultValue
    End Function

End Class
