' Opens a raw weather file for reading by VB file number and closes it by that number. The caller
' keeps the number set through noFich and passes it to FermerFichierMétéoBrut. Each refusal is
' written to the log file through ModuleFichierLog rather than shown.
Option Strict On
Option Explicit On 

Module ModuleFichierMétéoBrut

    Public Sub FermerFichierMétéoBrut(ByVal noFich As Integer)
        FileClose(noFich)
    End Sub


    Public Function OuvrirFichierMétéoBrutEnLecture(ByVal pathEtNomFich As String, ByRef noFich As Integer) As Boolean

        Dim msg As String

        ' A missing or empty file is refused before any file number is taken.
        If Dir(pathEtNomFich) = "" Then
            'Fichier pas trouvé
            msg = pathEtNomFich & vbCrLf & MSG_FICHIER_INEXISTANT(gintLangue)
            ÉcrireTexteDansFichierLog(msg)
            ÉcrireSéparateurMsgDansFichierLog()
            Return False
        End If

        If FileLen(pathEtNomFich) = 0 Then
            'Fichier vide
            msg = pathEtNomFich & vbCrLf & MSG_FICHIER_VIDE(gintLangue)
            ÉcrireTexteDansFichierLog(msg)
            ÉcrireSéparateurMsgDansFichierLog()
            Return False
        End If

        'Prendre le prochain fichier disponible
        noFich = FreeFile()

        On Error GoTo Err_OuvrirFichierMétéoBrut

        'Ouvrir le fichier en mode lecture
        FileOpen(noFich, pathEtNomFich, OpenMode.Input, OpenAccess.Read, OpenShare.LockWrite)

        On Error GoTo 0

        Return True

Err_OuvrirFichierMétéoBrut:
        ' Error 70 gets the access-refused text; other errors log their number and description.
        If Err.Number = 70 Then
            msg = pathEtNomFich & vbCrLf & MSG_FICHIER_ACCÈS_REFUSÉ(gintLangue)
        Else
            msg = pathEtNomFich & vbCrLf & ResolveResString(MSG_ERREUR_NO(gintLangue), "|1", CStr(Err.Number)) & vbCrLf & Err.Description
        End If
        ÉcrireTexteDansFichierLog(msg)
        ÉcrireSéparateurMsgDansFichierLog()
        Return False

    End Function

End Module
