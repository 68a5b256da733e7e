''' <summary>
''' Reads an INI file of [Section] headers and Key=Value lines. Sections and keys are matched
''' without regard to case; a missing file, section or key gives the default.
''' </summary>
Public Class IniFile
    Dim values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Public Sub New(ByVal path As String)
        If Not IO.File.Exists(path) Then Exit Sub
        Dim section As String = ""
        For Each line As String In IO.File.ReadAllLines(path)
            line = line.Trim
            If line.StartsWith("[") And line.EndsWith("]") Then
                section = line.Substring(1, line.Length - 2).Trim
            ElseIf line.Contains("=") And Not line.StartsWith(";") Then
                Dim eq As Integer = line.IndexOf("=")
                values(section & "|" & line.Substring(0, eq).Trim) = line.Substring(eq + 1).Trim
            End If
        Next
    End Sub

    Public Function GetString(ByVal section As String, ByVal key As String, ByVal defaultValue As String) As String
        Dim value As String = Nothing
        If values.TryGetValue(section & "|" & key, value) Then Return value
        Return defaultValue
    End Function

    Public Function GetInteger(ByVal section As String, ByVal key As String, ByVal defaultValue As Integer) As Integer
        Dim value As Integer
        If Integer.TryParse(GetString(section, key, ""), value) Then Return value
        Return defaultValue
    End Function
End Class
