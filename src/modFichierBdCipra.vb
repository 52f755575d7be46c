''' <summary>
''' Builds the path to Cipra.mdb in the folder held by gstrDossierFichCipraIniEtCipraMdb, then
''' checks the database's structure version or opens and closes it for other code. Every failure is
''' reported the same way. A localized message naming the file goes to the log file with a separator
''' when gblnModeAutomatique is set, and to a critical message box otherwise. The function then
''' returns False. Both open paths go through the shared gDBEngine.
''' </summary>
Module modFichierBdCipra
    ''' <summary>
    ''' Structure version the Notes table must hold; any other value, higher or lower, is rejected.
    ''' </summary>
    Private Const mVERSION_BD_CIPRA As Integer = 9


    ''' <summary>
    ''' Returns True only when the file exists, opens, has at least one Notes row, and that row's
    ''' VersionStructure equals mVERSION_BD_CIPRA.
    ''' </summary>
    Public Function VérifierVersionBdCipra() As Boolean
        Dim VersionStructure As Integer
        Dim bOK As Boolean
        Dim strNomFichierBd As String
        Dim strMsg As String
        Dim dbT As DAO.Database
        Dim rsT As DAO.Recordset
        strNomFichierBd = System.IO.Path.Combine(gstrDossierFichCipraIniEtCipraMdb, "Cipra.mdb")

        ' Vérifier si le fichier existe
        If Dir(strNomFichierBd, vbNormal) = "" Then
            ' Dir returns an empty string when no file matches, so a missing database is reported
            ' before DAO is asked to open it.
            strMsg = MSG_ERREUR(gintLangue) & vbNewLine
            strMsg = strMsg & strNomFichierBd & vbNewLine
            strMsg = strMsg & MSG_FICHIER_NON_TROUVÉ(gintLangue)
            If gblnModeAutomatique Then
                ' Écrire dans le fichier Log
                Call ÉcrireTexteDansFichierLog(strMsg)
                Call ÉcrireSéparateurMsgDansFichierLog()
            Else
                MsgBox(strMsg, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "CIPRA-Pommier Automatique")
            End If
            VérifierVersionBdCipra = False
            Exit Function
        End If

        ' Ouvrir la BD en lecture seulement
        On Error GoTo ErrorHandler
        ' Opened non-exclusive and read-only; a failure here goes to ErrorHandler, which closes
        ' nothing because dbT was never assigned.
        dbT = gDBEngine.OpenDatabase(strNomFichierBd, False, True, ";pwd=MOT_DE_PASSE")
        On Error GoTo 0

        ' Vérifier la table Notes
        On Error GoTo ErrorHandler2
        ' From here errors go to ErrorHandler2, which closes dbT because it is now open.
        rsT = dbT.OpenRecordset("Notes", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        With rsT
            ' An empty Notes table is reported as an unrecognized structure rather than as a
            ' runtime error.
            If .BOF And .EOF Then
                bOK = False
            Else
                ' Lire le n° de version (la structure de la base de données)
                .MoveFirst()
                ' Only the first row is read; a missing field or an unconvertible value raises an
                ' error caught by ErrorHandler2.
                VersionStructure = .Fields("VersionStructure").Value
                bOK = True
            End If
        End With
        On Error GoTo 0
        ' Both objects are closed before the comparison, so the mismatch branches below have
        ' nothing left to release.
        rsT.Close()
        dbT.Close()

        If bOK Then
            ' Example: a stored 8 reports the unrecognized-structure message and returns False,
            ' while 9 returns True.
            If VersionStructure = mVERSION_BD_CIPRA Then
                ' Structure OK
                VérifierVersionBdCipra = True
            Else
                strMsg = MSG_ERREUR(gintLangue) & vbNewLine
                strMsg = strMsg & strNomFichierBd & vbNewLine
                strMsg = strMsg & MSG_STRUCTURE_BD_NON_RECONNUE(gintLangue)

                If gblnModeAutomatique Then
                    ' Écrire dans le fichier Log
                    Call ÉcrireTexteDansFichierLog(strMsg)
                    Call ÉcrireSéparateurMsgDansFichierLog()
                Else
                    MsgBox(strMsg, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "CIPRA-Pommier Automatique")
                End If
                VérifierVersionBdCipra = False
                Exit Function
            End If
        Else
            strMsg = MSG_ERREUR(gintLangue) & vbNewLine
            strMsg = strMsg & strNomFichierBd & vbNewLine
            strMsg = strMsg & MSG_STRUCTURE_BD_NON_RECONNUE(gintLangue)

            If gblnModeAutomatique Then
                ' Écrire dans le fichier Log
                Call ÉcrireTexteDansFichierLog(strMsg)
                Call ÉcrireSéparateurMsgDansFichierLog()
            Else
                MsgBox(strMsg, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "CIPRA-Pommier Automatique")
            End If
            VérifierVersionBdCipra = False
            Exit Function
        End If

        Exit Function

ErrorHandler:
        strMsg = MSG_ERREUR(gintLangue) & vbNewLine
        strMsg = strMsg & strNomFichierBd & vbNewLine
        strMsg = strMsg & ResolveResString(MSG_ERREUR_NO(gintLangue), "|1", Err.Number) & vbNewLine & Err.Description

        If gblnModeAutomatique Then
            ' Écrire dans le fichier Log
            Call ÉcrireTexteDansFichierLog(strMsg)
            Call ÉcrireSéparateurMsgDansFichierLog()
        Else
            MsgBox(strMsg, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "CIPRA-Pommier Automatique")
        End If
        VérifierVersionBdCipra = False
        Exit Function

ErrorHandler2:
        strMsg = MSG_ERREUR(gintLangue) & vbNewLine
        strMsg = strMsg & strNomFichierBd & vbNewLine
        strMsg = strMsg & ResolveResString(MSG_ERREUR_NO(gintLangue), "|1", Err.Number) & vbNewLine & Err.Description

        If gblnModeAutomatique Then
            ' Écrire dans le fichier Log
            Call ÉcrireTexteDansFichierLog(strMsg)
            Call ÉcrireSéparateurMsgDansFichierLog()
        Else
            MsgBox(strMsg, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "CIPRA-Pommier Automatique")
        End If
        ' The failure happened while opening or reading rsT; closing dbT closes rsT too.
        dbT.Close()
        VérifierVersionBdCipra = False
        Exit Function
    End Function

    Public Sub FermerBdCipra(ByVal db As DAO.Database)
        ' Fermer la BD
        db.Close()
    End Sub

    ''' <summary>
    ''' Assigns the opened database to the caller's variable and returns True; on failure db keeps
    ''' its previous value and False is returned. Unlike VérifierVersionBdCipra, it checks neither
    ''' existence nor version.
    ''' </summary>
    Public Function OuvrirBdCipra(ByRef db As DAO.Database) As Boolean
        Dim strNomFichierBd As String
        Dim strMsg As String

        ' Ouvrir la BD
        strNomFichierBd = System.IO.Path.Combine(gstrDossierFichCipraIniEtCipraMdb, "Cipra.mdb")
        On Error GoTo ErrorHandler
        db = gDBEngine.OpenDatabase(strNomFichierBd, False, True, ";pwd=MOT_DE_PASSE")
        On Error GoTo 0

        OuvrirBdCipra = True
        Exit Function

ErrorHandler:
        strMsg = MSG_ERREUR(gintLangue) & vbNewLine
        strMsg = strMsg & strNomFichierBd & vbNewLine
        strMsg = strMsg & ResolveResString(MSG_ERREUR_NO(gintLangue), "|1", Err.Number) & vbNewLine & Err.Description
        If gblnModeAutomatique Then
            ' Écrire dans le fichier Log
            Call ÉcrireTexteDansFichierLog(strMsg)
            Call ÉcrireSéparateurMsgDansFichierLog()
        Else
            MsgBox(strMsg, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "CIPRA-Pommier Automatique")
        End If
        OuvrirBdCipra = False
        Exit Function
    End Function
End Module
