Imports System.IO

Namespace Org.Mentalis.Files

    ''' <summary>
    ''' Reads and writes a plain INI file of [section] headers and key=value lines. Section and key
    ''' names are compared without regard to case.
    ''' </summary>
    Public Class IniReader
        Private m_Filename As String
        Private m_Section As String

        Public Sub New(ByVal file As String)
            m_Filename = file
        End Sub

        Public Property Filename() As String
            Get
                Return m_Filename
            End Get
            Set(ByVal value As String)
                m_Filename = value
            End Set
        End Property

        ''' <summary>
        ''' The section that the two-argument Write uses.
        ''' </summary>
        Public Property Section() As String
            Get
                Return m_Section
            End Get
            Set(ByVal value As String)
                m_Section = value
            End Set
        End Property

        ''' <summary>
        ''' A missing file, section or key gives the default.
        ''' </summary>
        Public Function ReadString(ByVal section As String, ByVal key As String, ByVal defVal As String) As String
            Dim lines As List(Of String) = ReadLines()
            Dim i As Integer = FindKey(lines, section, key)
            If i < 0 Then Return defVal
            Return lines(i).Substring(lines(i).IndexOf("="c) + 1).Trim
        End Function

        ''' <summary>
        ''' A value that is not a whole number also gives the default.
        ''' </summary>
        Public Function ReadInteger(ByVal section As String, ByVal key As String, ByVal defVal As Integer) As Integer
            Dim nRet As Integer
            If Integer.TryParse(ReadString(section, key, ""), nRet) Then Return nRet
            Return defVal
        End Function

        Public Sub Write(ByVal key As String, ByVal value As String)
            Write(m_Section, key, value)
        End Sub

        ''' <summary>
        ''' Replaces the value in place, or adds the key at the end of its section, or the section
        ''' at the end of the file. Every other line is kept.
        ''' </summary>
        Public Sub Write(ByVal section As String, ByVal key As String, ByVal value As String)
            Dim lines As List(Of String) = ReadLines()
            Dim i As Integer = FindKey(lines, section, key)
            If i >= 0 Then
                lines(i) = key & "=" & value
            Else
                i = FindSection(lines, section)
                If i < 0 Then
                    lines.Add("[" & section & "]")
                    i = lines.Count - 1
                End If
                ' The new key goes after the section's last non-blank line.
                Dim nLast As Integer = i
                For i = i + 1 To lines.Count - 1
                    If lines(i).Trim.StartsWith("[") Then Exit For
                    If lines(i).Trim <> "" Then nLast = i
                Next
                lines.Insert(nLast + 1, key & "=" & value)
            End If
            File.WriteAllLines(m_Filename, lines)
        End Sub

        Private Function ReadLines() As List(Of String)
            If Not File.Exists(m_Filename) Then Return New List(Of String)
            Return New List(Of String)(File.ReadAllLines(m_Filename))
        End Function

        Private Function FindSection(ByVal lines As List(Of String), ByVal section As String) As Integer
            For i As Integer = 0 To lines.Count - 1
                If String.Equals(lines(i).Trim, "[" & section & "]", StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

        ''' <summary>
        ''' Returns the index of the key's line inside the section, or -1.
        ''' </summary>
        Private Function FindKey(ByVal lines As List(Of String), ByVal section As String, ByVal key As String) As Integer
            Dim i As Integer = FindSection(lines, section)
            If i < 0 Then Return -1
            For i = i + 1 To lines.Count - 1
                Dim sLine As String = lines(i).Trim
                If sLine.StartsWith("[") Then Exit For
                If sLine.IndexOf("="c) > 0 AndAlso String.Equals(sLine.Substring(0, sLine.IndexOf("="c)).Trim, key, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function
    End Class

End Namespace
