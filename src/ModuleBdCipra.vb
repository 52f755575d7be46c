''' <summary>
''' Opens and validates the Cipra.mdb Access database in the folder held by
''' gstrDossierFichCipraIniEtCipraMdb, through the shared DAO engine gDBEngine.
''' VérifierVersionBdCipra first checks that the file exists. It then opens the file on a private
''' connection, reads VersionStructure from the first Notes row and closes everything, and it
''' accepts only a value equal to mVERSION_BD_CIPRA. OuvrirBdCipra builds the same path and hands an
''' open connection back through its ByRef parameter, and FermerBdCipra closes it. Each handled
''' failure builds a message from the path and the error text, writes it to the log in automatic
''' mode or shows a message box otherwise, and returns False.
''' </summary>
Friend Module ModuleBdCipra

    ''' <summary>
    ''' Value that Notes.VersionStructure must equal; VérifierVersionBdCipra rejects any other
    ''' value, higher or lower.
    ''' </summary>
    Private Const mVERSION_BD_CIPRA As Integer = 11

    '******************
    ' FermerBdCipra
    '******************
    Public Sub FermerBdCipra(ByVal db As DAO.Database)

        ' The connection is closed but not set to Nothing; the parameter is ByVal, so the caller's
        ' variable still refers to the closed object.
        db.Close()

    End Sub

    '******************
    ' OuvrirBdCipra
    '******************
    Public Function OuvrirBdCipra(ByRef db As DAO.Database) As Boolean
        Dim chemin As String
        Dim strMsg As String

        chemin = System.IO.Path.Combine(gstrDossierFichCipraIniEtCipraMdb, "Cipra.mdb")

        On Error GoTo gestionErreur
        ' DAO OpenDatabase with Options False and ReadOnly True opens the file shared and
        ' read-only; if the call raises an error, db is never assigned and keeps its previous
        ' value.
        db = gDBEngine.OpenDatabase(chemin, False, True, ";pwd=toto")
        On Error GoTo 0

        Return True

gestionErreur:
        ' The message holds the generic error text, the path, and the MSG_ERREUR_NO text passed to
        ' ResolveResString with the "|1" token and the error number, followed by the error
        ' description.
        strMsg = MSG_ERREUR(gintLangue) & vbCrLf
        strMsg = strMsg & chemin & vbCrLf
        strMsg = strMsg & ResolveResString(MSG_ERREUR_NO(gintLangue), "|1", CStr(Err.Number)) & vbCrLf & Err.Description
        ' A MsgBox waits until the user dismisses it, so in automatic mode the message and a
        ' separator go to the log file instead.
        If gblnModeAutomatique Then
            Call ÉcrireTexteDansFichierLog(strMsg)
            Call ÉcrireSéparateurMsgDansFichierLog()
        Else
            MsgBox(strMsg, MsgBoxStyle.Critical, "CIPRA-Pommier Automatique")
        End If
        Return False

    End Function

    '**********************************************
    ' Vérifier la version de la structure de la BD
    ' Cipra existante .
    '**********************************************
    Public Function VérifierVersionBdCipra() As Boolean
        Dim dbs As DAO.Database
        Dim rs As DAO.Recordset
        Dim chemin As String
        Dim strMsg As String
        Dim versionStructure As Integer
        Dim présenceEnregistrement As Boolean

        chemin = System.IO.Path.Combine(gstrDossierFichCipraIniEtCipraMdb, "Cipra.mdb")

        '' Vérifier la présence du fichier Cipra.mdb.
        If Dir(chemin) = "" Then
            strMsg = MSG_ERREUR(gintLangue) & vbCrLf
            strMsg = strMsg & chemin & vbCrLf
            strMsg = strMsg & MSG_FICHIER_INEXISTANT(gintLangue)
            If gblnModeAutomatique Then
                Call ÉcrireTexteDansFichierLog(strMsg)
                Call ÉcrireSéparateurMsgDansFichierLog()
            Else
                MsgBox(strMsg, MsgBoxStyle.Critical, "CIPRA-Pommier Automatique")
            End If
            Return False
        End If

        '' Ouvrir la base de données CIPRA standard.
        On Error GoTo gestionErreur1
        ' This connection exists only for the check and is closed before the function returns; it
        ' is separate from the one OuvrirBdCipra hands out.
        dbs = gDBEngine.OpenDatabase(chemin, False, True, ";pwd=toto")
        On Error GoTo 0

        '' Lire la table 'Notes'.
        On Error GoTo gestionErreur2
        rs = dbs.OpenRecordset("Notes", DAO.RecordsetTypeEnum.dbOpenDynaset)

        With rs
            ' BOF and EOF both true means Notes has no rows, and this is reported below the same
            ' way as a wrong version.
            If .BOF And .EOF Then
                présenceEnregistrement = False
            Else
                .MoveFirst()
                ' Only the first row's VersionStructure is read; any other rows are ignored.
                versionStructure = .Fields("VersionStructure").Value
                présenceEnregistrement = True
            End If
        End With
        On Error GoTo 0
        ' Both objects are closed before the version is compared, so neither the True path nor the
        ' False path leaves them open.
        rs.Close()
        dbs.Close()

        ' For example, VersionStructure 11 returns True, while 10 or 12 reports an unrecognised
        ' structure and returns False.
        If présenceEnregistrement Then
            If versionStructure = mVERSION_BD_CIPRA Then
                Return True
            Else
                strMsg = MSG_ERREUR(gintLangue) & vbCrLf
                strMsg = strMsg & chemin & vbCrLf
                strMsg = strMsg & MSG_BD_STRUCTURE_NON_RECONNUE(gintLangue)
                If gblnModeAutomatique Then
                    Call ÉcrireTexteDansFichierLog(strMsg)
                    Call ÉcrireSéparateurMsgDansFichierLog()
                Else
                    MsgBox(strMsg, MsgBoxStyle.Critical, "CIPRA-Pommier Automatique")
                End If
                Return False
            End If
        Else
            strMsg = MSG_ERREUR(gintLangue) & vbCrLf
            strMsg = strMsg & chemin & vbCrLf
            strMsg = strMsg & MSG_BD_STRUCTURE_NON_RECONNUE(gintLangue)
            If gblnModeAutomatique Then
                Call ÉcrireTexteDansFichierLog(strMsg)
                Call ÉcrireSéparateurMsgDansFichierLog()
            Else
                MsgBox(strMsg, MsgBoxStyle.Critical, "CIPRA-Pommier Automatique")
            End If

            Return False
        End If


' The open failed, so dbs holds no connection and nothing is closed here, unlike gestionErreur2.
gestionErreur1:
        strMsg = MSG_ERREUR(gintLangue) & vbCrLf
        strMsg = strMsg & chemin & vbCrLf
        strMsg = strMsg & ResolveResString(MSG_ERREUR_NO(gintLangue), "|1", CStr(Err.Number)) & vbCrLf & Err.Description
        If gblnModeAutomatique Then
            Call ÉcrireTexteDansFichierLog(strMsg)
            Call ÉcrireSéparateurMsgDansFichierLog()
        Else
            MsgBox(strMsg, MsgBoxStyle.Critical, "CIPRA-Pommier Automatique")
        End If
        Return False

gestionErreur2:
        strMsg = MSG_ERREUR(gintLangue) & vbCrLf
        strMsg = strMsg & chemin & vbCrLf
        strMsg = strMsg & ResolveResString(MSG_ERREUR_NO(gintLangue), "|1", CStr(Err.Number)) & vbCrLf & Err.Description
        If gblnModeAutomatique Then
            Call ÉcrireTexteDansFichierLog(strMsg)
            Call ÉcrireSéparateurMsgDansFichierLog()
        Else
            MsgBox(strMsg, MsgBoxStyle.Critical, "CIPRA-Pommier Automatique")
        End If
        ' Opening or reading Notes leads here, and by then dbs is open, so it is closed.
        Call dbs.Close()
        Return False

    End Function

End Module
