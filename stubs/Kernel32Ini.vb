' Stand-in for Windows' INI functions GetPrivateProfileString and WritePrivateProfileString
' (kernel32), which are not to be had here. A VB Declare cannot stand in for them under Mono (a
' non-ASCII argument breaks the marshalling on return), so they are written here in Visual Basic,
' with the names, parameters and order of the Declares. Files are read and written as ANSI
' (Windows-1252) with CRLF line ends, as the "A" entry points do on Windows. Sections and keys
' match without regard to case, and the file's other lines are kept.
Imports System.Collections.Generic
Imports System.IO
Imports System.Text

Public Module Kernel32Ini

    Private ReadOnly mEncodage As Encoding = Encoding.GetEncoding(1252)

    ''' <summary>
    ''' ANSI entry point, so strings are marshalled as ANSI. The caller must pass a pre-filled
    ''' buffer in lpReturnedString with its length in nSize. The return value is the number of
    ''' characters copied, not counting the terminating null.
    ''' </summary>
    Public Function GetPrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByRef lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim valeur As String = If(lpDefault, "")
        Dim lignes As List(Of String) = LireLignes(lpFileName)
        If lignes IsNot Nothing Then
            Dim noLigne As Integer = TrouverClé(lignes, lpApplicationName, lpKeyName)
            If noLigne >= 0 Then
                Dim ligne As String = lignes(noLigne)
                valeur = ligne.Substring(ligne.IndexOf("="c) + 1).Trim()
            End If
        End If
        If nSize <= 0 Then Return 0
        If valeur.Length > nSize - 1 Then valeur = valeur.Substring(0, nSize - 1)
        Dim reste As String = ""
        If lpReturnedString IsNot Nothing AndAlso lpReturnedString.Length > valeur.Length + 1 Then
            reste = lpReturnedString.Substring(valeur.Length + 1)
        End If
        lpReturnedString = valeur & ChrW(0) & reste
        Return valeur.Length
    End Function

    ''' <summary>
    ''' Also ANSI; returns zero when the write fails. lpString = Nothing removes the key.
    ''' </summary>
    Public Function WritePrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
        Try
            Dim lignes As List(Of String) = If(LireLignes(lpFileName), New List(Of String))
            Dim noLigne As Integer = TrouverClé(lignes, lpApplicationName, lpKeyName)
            If lpString Is Nothing Then
                If noLigne >= 0 Then lignes.RemoveAt(noLigne)
            ElseIf noLigne >= 0 Then
                lignes(noLigne) = lpKeyName & "=" & lpString
            Else
                Dim finSection As Integer = TrouverFinSection(lignes, lpApplicationName)
                If finSection < 0 Then
                    lignes.Add("[" & lpApplicationName & "]")
                    finSection = lignes.Count
                End If
                lignes.Insert(finSection, lpKeyName & "=" & lpString)
            End If
            File.WriteAllText(lpFileName, String.Join(vbCrLf, lignes) & vbCrLf, mEncodage)
            Return 1
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
            Return 0
        End Try
    End Function

    Private Function LireLignes(ByVal nomFichier As String) As List(Of String)
        If Not File.Exists(nomFichier) Then Return Nothing
        Return New List(Of String)(File.ReadAllLines(nomFichier, mEncodage))
    End Function

    Private Function EstSection(ByVal ligne As String, ByRef nom As String) As Boolean
        Dim t As String = ligne.Trim()
        If t.StartsWith("[") AndAlso t.EndsWith("]") Then
            nom = t.Substring(1, t.Length - 2).Trim()
            Return True
        End If
        Return False
    End Function

    ''' <summary>Index of the line after the section's last key, or -1 when there is no such section.</summary>
    Private Function TrouverFinSection(ByVal lignes As List(Of String), ByVal section As String) As Integer
        Dim nom As String = Nothing
        Dim dansSection As Boolean = False
        Dim fin As Integer = -1
        For i As Integer = 0 To lignes.Count - 1
            If EstSection(lignes(i), nom) Then
                If dansSection Then Exit For
                dansSection = String.Equals(nom, section, StringComparison.OrdinalIgnoreCase)
                If dansSection Then fin = i + 1
            ElseIf dansSection AndAlso lignes(i).Trim() <> "" Then
                fin = i + 1
            End If
        Next
        Return fin
    End Function

    ''' <summary>Index of the key's line in the section, or -1.</summary>
    Private Function TrouverClé(ByVal lignes As List(Of String), ByVal section As String, ByVal clé As String) As Integer
        Dim nom As String = Nothing
        Dim dansSection As Boolean = False
        For i As Integer = 0 To lignes.Count - 1
            If EstSection(lignes(i), nom) Then
                dansSection = String.Equals(nom, section, StringComparison.OrdinalIgnoreCase)
            ElseIf dansSection AndAlso lignes(i).Contains("=") Then
                Dim nomClé As String = lignes(i).Substring(0, lignes(i).IndexOf("="c)).Trim()
                If String.Equals(nomClé, clé, StringComparison.OrdinalIgnoreCase) Then Return i
            End If
        Next
        Return -1
    End Function

End Module
