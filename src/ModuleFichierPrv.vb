Module ModuleFichierPrv

    ''' <summary>
    ''' Files whose header version differs from this value are rejected on read, and the other
    ''' fields are not checked.
    ''' </summary>
    Public Const gVERSION_FICHIER_PRV As Integer = 4

    Public Sub FermerFichierPrv(ByVal noFich As Integer)
        '=========================================================
        '!!! Cette fonction ferme le fichier prévision météo ouvert.
        '=========================================================

        Dim tabfiles(0) As Integer
        tabfiles(0) = noFich
        ' FileClose takes a list of file numbers, so passing this one-element array closes only
        ' this file.
        FileClose(tabfiles)
    End Sub

    Public Function OuvrirFichierPrvEnÉcriture(ByVal pathEtNomFich As String, ByRef noFich As Integer) As Boolean
        '=========================================================
        '!!! On efface le fichier s'il existe entréposé sur le disque.
        Dim enr As enrFichPrévMétéoCipra

        ' Kill raises error 53 (file not found) when there is no old file; ErreurKill ignores that
        ' one case.
        On Error GoTo ErreurKill
        ' Any other Kill error, such as the file being open elsewhere, is logged and the function
        ' returns False without opening.
        Kill(pathEtNomFich)         'efface le fichier s'il existe avant de le réouvrir même si la date est plus récente

        ' This resets error handling so that errors from FreeFile are not caught by ErreurKill.
        On Error GoTo 0

        noFich = FreeFile()
        On Error GoTo ErreurOpen

        ' Records are Len(enr) bytes long. LockReadWrite keeps other processes out entirely until
        ' FermerFichierPrv is called.
        FileOpen(noFich, pathEtNomFich, OpenMode.Random, OpenAccess.Write, OpenShare.LockReadWrite, Len(enr))
        On Error GoTo 0
        Return True

ErreurOpen:
        ÉcrireTexteDansFichierLog(pathEtNomFich & vbNewLine & ResolveResString(MSG_ERREUR_NO(gintLangue), "|1", CStr(Err().Number)) & vbNewLine & Err().Description)
        ÉcrireSéparateurMsgDansFichierLog()
        Return False

ErreurKill:
        Select Case Err().Number
            Case 53
                ' Resume Next continues at the line after Kill, so a missing file is not an error.
                Resume Next
        End Select

        ÉcrireTexteDansFichierLog(pathEtNomFich & vbNewLine & ResolveResString(MSG_ERREUR_NO(gintLangue), "|1", CStr(Err().Number)) & vbNewLine & Err().Description)
        ÉcrireSéparateurMsgDansFichierLog()
        Return False


    End Function


    Public Function OuvrirFichierPrvEnLecture(ByVal nomStation As String, ByVal pathEtNomFich As String, ByVal année As Integer, ByRef noFich As Integer) As Boolean
        '=========================================================
        '!!! Cette fonction ouvre avec le numéro de fichier spécifique (paramètre formel NoFich).
        '!!! Si le fichier n'existe pas, il y a un message d'erreur.

        '---------------------------------------------------------
        Dim enr As enrFichPrévMétéoCipra
        Dim entêtePrév As New enrEntêteFichPrévMétéoCipra

        ' FileGet fills a structure through a ValueType variable, so the header is boxed here and
        ' unboxed after reading.
        Dim variantEntête As ValueType

        variantEntête = entêtePrév
        ' A missing file and an empty file are both logged and rejected before a file number is
        ' taken.
        If Dir(pathEtNomFich) = "" Then
            ÉcrireTexteDansFichierLog(pathEtNomFich & " " & ResolveResString(NOM_STATION_PARENTHÈSES_Msg1(gintLangue), "|1", nomStation) & vbNewLine & MSG_FICHIER_INEXISTANT(gintLangue))
            ÉcrireSéparateurMsgDansFichierLog()
            Return False
        ElseIf FileLen(pathEtNomFich) = 0 Then
            ÉcrireTexteDansFichierLog(pathEtNomFich & " " & ResolveResString(NOM_STATION_PARENTHÈSES_Msg1(gintLangue), "|1", nomStation) & vbNewLine & MSG_FICHIER_VIDE(gintLangue))
            ÉcrireSéparateurMsgDansFichierLog()
            Return False
        Else
            noFich = FreeFile()
            On Error GoTo ErrOuvrirFichierPrv

            ' Record 1 holds the header, read with the same record length as the data records.
            FileOpen(noFich, pathEtNomFich, OpenMode.Random, OpenAccess.Read, OpenShare.LockWrite, Len(enr))
            On Error GoTo 0

            ' Ici on va comparer l'entête du fichier prévision Cipra.
            '-------------------------------------------------------
            If Not VérifierVersionFichPrv(noFich) Then
                ÉcrireTexteDansFichierLog(MSG_ERREUR(gintLangue) & vbNewLine & pathEtNomFich & " " & ResolveResString(NOM_STATION_PARENTHÈSES_Msg1(gintLangue), "|1", nomStation) & vbNewLine & MSG_FICHIER_FORMAT_INCORRECT(gintLangue))
                ÉcrireSéparateurMsgDansFichierLog()

                'On referme le fichier car on ne va pas le traîter
                FermerFichierPrv(noFich)

                ' The file is already closed on every False return, so the caller must not close
                ' it. On True the caller owns noFich and must close it.
                Return False
            Else
                'On lit l'entête seulement si la signature correspond
                FileGet(noFich, variantEntête, 1)

                entêtePrév = CType(variantEntête, enrEntêteFichPrévMétéoCipra)

                'Si l'entête est présent, on vérifie si l'année est différente seulement
                If entêtePrév.année <> année Then
                    '   ########### Bug Cipra 5063 ########
                    ÉcrireTexteDansFichierLog(MSG_ERREUR(gintLangue) & vbNewLine & pathEtNomFich & " " & ResolveResString(NOM_STATION_PARENTHÈSES_Msg1(gintLangue), "|1", nomStation) & vbNewLine & ResolveResString(MSG_FICHIER_NE_CONTIENT_PAS_LA_BONNE_ANNÉE(gintLangue), "|1", CStr(entêtePrév.année), "|2", CStr(année)))
                    ÉcrireSéparateurMsgDansFichierLog()

                    'On referme le fichier car on ne va pas le traîter
                    FermerFichierPrv(noFich)

                    Return False
                End If
            End If


            Return True

' This is reached only from a FileOpen failure, so no file is open and none is closed.
ErrOuvrirFichierPrv:
            ' Error 70 (permission denied) typically means another process holds a lock on the
            ' file.
            If Err().Number = 70 Then
                ÉcrireTexteDansFichierLog(MSG_ERREUR(gintLangue) & vbNewLine & pathEtNomFich & " " & ResolveResString(NOM_STATION_PARENTHÈSES_Msg1(gintLangue), "|1", nomStation) & vbNewLine & MSG_FICHIER_ACCÈS_REFUSÉ(gintLangue))
            Else
                ÉcrireTexteDansFichierLog(MSG_ERREUR(gintLangue) & vbNewLine & pathEtNomFich & " " & ResolveResString(NOM_STATION_PARENTHÈSES_Msg1(gintLangue), "|1", nomStation) & vbNewLine & ResolveResString(MSG_ERREUR_NO(gintLangue), "|1", CStr(Err().Number)) & vbNewLine & Err().Description)
            End If
            ÉcrireSéparateurMsgDansFichierLog()
            Return False
        End If
    End Function

    Private Function VérifierVersionFichPrv(ByVal noFich As Integer) As Boolean
        '=========================================================
        '!!! On lit l'entête du fichier prévision météo depuis le disque.

        Dim entêtePrév As New enrEntêteFichPrévMétéoCipra
        Dim variantEntête As ValueType

        variantEntête = entêtePrév

        FileGet(noFich, variantEntête, 1)

        'On met l'entête dans une autre variable

        entêtePrév = CType(variantEntête, enrEntêteFichPrévMétéoCipra)

        'C'est un fichier vide
        If EOF(noFich) Then
            Return False
        Else
            ' All three fields must match. A file with the right signature but a different version
            ' is refused.
            If entêtePrév.laSignature = "CIPRA" And entêtePrév.typeDonnées = "P" And entêtePrév.versionFichier = gVERSION_FICHIER_PRV Then
                Return True
            Else
                Return False
            End If
        End If

    End Function

End Module
