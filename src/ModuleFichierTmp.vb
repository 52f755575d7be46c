''' <summary>
''' Creates a new, uniquely named temporary file and opens it for random-access reading and writing,
''' with record length set by the caller. The path and file number are handed back by reference, and
''' the number is later released by the close routine. If the open fails, the error is logged, the
''' temporary file is deleted, and the path is reset to "" and the number to -1.
''' </summary>
Module ModuleFichierTmp

    Public Sub FermerFichierTmp(ByVal noFich As Integer)
        '=========================================================

        Dim tabfiles(0) As Integer
        tabfiles(0) = noFich
        FileClose(tabfiles)

    End Sub

    Public Function OuvrirFichierTmpEnLectureÉcriture(ByVal longueurEnregistrement As Integer, ByRef pathEtNomFich As String, ByRef noFich As Integer) As Boolean
        '=============================================================================================================================================

        Dim msg As String      'msg à envoyer

        ' GetTempFileName already creates an empty file on disk, which is why the error path must
        ' delete it.
        pathEtNomFich = System.IO.Path.GetTempFileName

        noFich = FreeFile()
        On Error GoTo ErreurOpen
        FileOpen(noFich, pathEtNomFich, OpenMode.Random, OpenAccess.ReadWrite, OpenShare.LockReadWrite, longueurEnregistrement)
        On Error GoTo 0

        Return True

ErreurOpen:
        'exemple: db: dossier pas déclaré accessible en écriture dans NT
        msg = MSG_ERREUR(gintLangue) & vbNewLine & ResolveResString(MSG_ERREUR_NO(gintLangue), "|1", CStr(Err().Number)) & vbNewLine & Err().Description
        ÉcrireTexteDansFichierLog(msg)
        ÉcrireSéparateurMsgDansFichierLog()

        ' A failed delete is ignored so that the cleanup can still reset the outputs and return
        ' False.
        On Error Resume Next
        Kill(pathEtNomFich)         'efface le fichier 
        On Error GoTo 0

        pathEtNomFich = ""
        noFich = -1
        Return False

    End Function


End Module
