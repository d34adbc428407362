Imports System.IO

''' <summary>
''' Reads and writes key=value lines under [section] headers of an INI file (cad.ini, fav.ini and
''' the .cadl language files). Sections and keys match without regard to case.
''' </summary>
Public Class IniFile
    Private ReadOnly iniPath As String

    Public Sub New(ByVal path As String)
        iniPath = path
    End Sub

    ''' <summary>
    ''' The value of key in section, or "" when the file, the section or the key is missing.
    ''' </summary>
    Public Function IniRead(ByVal section As String, ByVal key As String) As String
        If Not File.Exists(iniPath) Then Return ""
        Dim inSection As Boolean = False
        For Each line As String In File.ReadAllLines(iniPath)
            Dim t As String = line.Trim()
            If t.StartsWith("[") AndAlso t.EndsWith("]") Then
                inSection = SameName(t.Substring(1, t.Length - 2), section)
            ElseIf inSection AndAlso t.Contains("=") AndAlso SameName(t.Substring(0, t.IndexOf("=")), key) Then
                Return t.Substring(t.IndexOf("=") + 1).Trim()
            End If
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Sets key in section, creating the file or the section when missing. A new key goes after
    ''' the section's last line that is not blank; every other line stays as it was.
    ''' </summary>
    Public Sub IniWrite(ByVal section As String, ByVal key As String, ByVal value As String)
        Dim lines As New List(Of String)
        If File.Exists(iniPath) Then lines.AddRange(File.ReadAllLines(iniPath))
        Dim last As Integer = -1
        For n As Integer = 0 To lines.Count - 1
            Dim t As String = lines(n).Trim()
            If t.StartsWith("[") AndAlso t.EndsWith("]") Then
                If last >= 0 Then Exit For
                If SameName(t.Substring(1, t.Length - 2), section) Then last = n
            ElseIf last >= 0 AndAlso t <> "" Then
                If t.Contains("=") AndAlso SameName(t.Substring(0, t.IndexOf("=")), key) Then
                    lines(n) = key & "=" & value
                    Save(lines)
                    Return
                End If
                last = n
            End If
        Next
        If last < 0 Then
            lines.Add("[" & section & "]")
            last = lines.Count - 1
        End If
        lines.Insert(last + 1, key & "=" & value)
        Save(lines)
    End Sub

    Private Sub Save(ByVal lines As List(Of String))
        File.WriteAllText(iniPath, String.Join(vbCrLf, lines.ToArray()) & vbCrLf)
    End Sub

    Private Shared Function SameName(ByVal a As String, ByVal b As String) As Boolean
        Return String.Equals(a.Trim(), b, StringComparison.OrdinalIgnoreCase)
    End Function
End Class
