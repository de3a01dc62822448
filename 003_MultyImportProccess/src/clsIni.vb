Imports System.IO
Imports System.Text

''' <summary>
''' An INI file, read and written as the Windows profile-string calls do: section and key names
''' match without regard to case, and a missing file, section or key gives the default. The file
''' is kept in code page 1255, so Hebrew values survive.
''' </summary>
Public Class clsIni

    Private ReadOnly _Path As String
    Private Shared ReadOnly FileEncoding As Encoding = Encoding.GetEncoding(1255)

    Public Sub New(ByVal Path As String)
        _Path = Path
    End Sub

    Public Function GetString(ByVal Section As String, ByVal Key As String, ByVal [Default] As String) As String
        Dim lines As List(Of String) = ReadLines()
        Dim first As Integer = FindSection(lines, Section)
        If first < 0 Then Return [Default]
        Dim found As Integer = FindKey(lines, first, Key)
        If found < 0 Then Return [Default]
        Return lines(found).Substring(lines(found).IndexOf("="c) + 1).Trim()
    End Function

    ''' <summary>
    ''' Creates the file and the section as needed and sets the key's value; a Value of Nothing
    ''' removes the key, a Key of Nothing removes the whole section.
    ''' </summary>
    Public Sub WriteString(ByVal Section As String, ByVal Key As String, ByVal Value As String)
        Dim lines As List(Of String) = ReadLines()
        Dim first As Integer = FindSection(lines, Section)
        If first < 0 Then
            If Key Is Nothing OrElse Value Is Nothing Then Return
            lines.Add("[" & Section & "]")
            lines.Add(Key & "=" & Value)
        ElseIf Key Is Nothing Then
            lines.RemoveRange(first - 1, SectionEnd(lines, first) - first + 1)
        Else
            Dim found As Integer = FindKey(lines, first, Key)
            If Value Is Nothing Then
                If found >= 0 Then lines.RemoveAt(found)
            ElseIf found >= 0 Then
                lines(found) = Key & "=" & Value
            Else
                Dim last As Integer = SectionEnd(lines, first)
                While last > first AndAlso lines(last - 1).Trim() = ""
                    last -= 1
                End While
                lines.Insert(last, Key & "=" & Value)
            End If
        End If
        File.WriteAllLines(_Path, lines, FileEncoding)
    End Sub

    Private Function ReadLines() As List(Of String)
        If Not File.Exists(_Path) Then Return New List(Of String)
        Return File.ReadAllLines(_Path, FileEncoding).ToList()
    End Function

    ''' <summary>The index of the first line after the section's header, or -1.</summary>
    Private Shared Function FindSection(lines As List(Of String), Section As String) As Integer
        For i As Integer = 0 To lines.Count - 1
            Dim line As String = lines(i).Trim()
            If line.StartsWith("[") AndAlso line.EndsWith("]") AndAlso String.Equals(line.Substring(1, line.Length - 2).Trim(), Section, StringComparison.OrdinalIgnoreCase) Then Return i + 1
        Next
        Return -1
    End Function

    ''' <summary>The index of the line after the section's last line.</summary>
    Private Shared Function SectionEnd(lines As List(Of String), first As Integer) As Integer
        Dim i As Integer = first
        While i < lines.Count AndAlso Not lines(i).Trim().StartsWith("[")
            i += 1
        End While
        Return i
    End Function

    Private Shared Function FindKey(lines As List(Of String), first As Integer, Key As String) As Integer
        For i As Integer = first To SectionEnd(lines, first) - 1
            Dim equals As Integer = lines(i).IndexOf("="c)
            If equals > 0 AndAlso String.Equals(lines(i).Substring(0, equals).Trim(), Key, StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

End Class
