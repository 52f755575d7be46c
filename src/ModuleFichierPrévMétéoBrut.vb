''' <summary>
''' Checks that a raw weather-forecast file exists and is not empty, then opens it as a text file
''' for sequential reading under a file number returned through noFich. Every failure, whether a
''' missing file, an empty file or an error on open, is written to the log followed by a separator,
''' and the function returns False. The caller must later pass the same number to the close routine
''' to release it.
''' </summary>
Module ModuleFichierPrévMétéoBrut

    Public Sub FermerFichierPrévMétéoBrut(ByVal noFich As Integer)
        '=========================================================

        Dim tabfiles(0) As Integer
        tabfiles(0) = noFich
        FileClose(tabfiles)

    End Sub

    Public Function OuvrirFichierPrévMétéoBrutEnLecture(ByVal pathEtNomFich As String, ByRef noFich As Integer) As Boolean
        '=========================================================
        '!!! Avec numéro de fichier (paramètre formel noFich).

        Dim msg As String

        If Dir(pathEtNomFich) = "" Then
            msg = pathEtNomFich & vbNewLine & MSG_FICHIER_INEXISTANT(gintLangue)
            ÉcrireTexteDansFichierLog(msg)
            ÉcrireSéparateurMsgDansFichierLog()
            Return False
        ElseIf FileLen(pathEtNomFich) = 0 Then
            msg = pathEtNomFich & vbNewLine & MSG_FICHIER_VIDE(gintLangue)
            ÉcrireTexteDansFichierLog(msg)
            ÉcrireSéparateurMsgDansFichierLog()
            Return False
        Else
            ' noFich gets its number before the open is tried, so after a False return it still
            ' holds a number that has no file open.
            noFich = FreeFile()

            On Error GoTo ErreurOpen

            ' Input mode reads the file as text, line by line. LockWrite still lets other
            ' processes read the file but stops them writing while it is open.
            FileOpen(noFich, pathEtNomFich, OpenMode.Input, OpenAccess.Read, OpenShare.LockWrite)
            '13-10-2004 J'utilise FileOpen au lieu de OpenDB. Pourquoi?
            'J'utilises le input (texte) flat file.
            On Error GoTo 0

            Return True
        End If

ErreurOpen:
        ' Error 70 is the runtime's permission-denied error, which gets its own access-refused
        ' message; any other error is logged with its number and description.
        If Err().Number = 70 Then
            msg = pathEtNomFich & vbNewLine & MSG_FICHIER_ACCÈS_REFUSÉ(gintLangue)
            ÉcrireTexteDansFichierLog(msg)
        Else
            msg = pathEtNomFich & vbNewLine & ResolveResString(MSG_ERREUR_NO(gintLangue), "|1", CStr(Err().Number)) & vbNewLine & Err().Description
            ÉcrireTexteDansFichierLog(msg)
        End If
        ÉcrireSéparateurMsgDansFichierLog()
        Return False
    End Function


End Module
