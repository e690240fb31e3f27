''' <summary>
''' Reads and writes single keys of an INI file: the program settings and every configuration
''' file go through it.
''' </summary>
Public Class clsINI

    ''' <summary>
    ''' The key's value, or def when the file, the section or the key is missing.
    ''' </summary>
    Public Shared Function INI_LEGGI(ByVal file As String, ByVal section As String, ByVal key As String, ByVal def As String) As String
        Try
            Dim data = New IniParser.FileIniDataParser().ReadFile(file, Text.Encoding.UTF8)
            If data.Sections.ContainsSection(section) AndAlso data(section).ContainsKey(key) Then
                Return data(section)(key)
            End If
        Catch ex As Exception
        End Try
        Return def
    End Function

    ''' <summary>
    ''' Sets the key in an existing file, which may be empty, keeping every other key.
    ''' </summary>
    Public Shared Sub INI_SCRIVI(ByVal file As String, ByVal section As String, ByVal key As String, ByVal value As String)
        Dim parser As New IniParser.FileIniDataParser()
        Dim data = parser.ReadFile(file, Text.Encoding.UTF8)
        data.Sections.AddSection(section)
        data(section)(key) = value
        parser.WriteFile(file, data, Text.Encoding.UTF8)
    End Sub

End Class
