Option Explicit On

Imports System.IO

Module modTableauA

    'Structure (lignes horaires) ou colonnes quotidiennes) pour accumuler les données météorologiques de toutes les 
    'stations 
    'Les données quotidiennes du tableauA sont les minima, maxima ou moyennes de 0 :00 à 23:00.
    Public tableauA() As tabDonnéesA
    ''' <summary>
    ''' One row per hour, in increasing hour order: observed rows first, then forecast rows, then
    ''' climate normal rows. A field holding -991 is missing.
    ''' </summary>
    Public Structure tabDonnéesA
        ''' <summary>
        ''' One letter for the row's origin. "M" means read from the CIP file, "P" means forecast
        ''' (read or interpolated) and "N" means climate normal.
        ''' </summary>
        <VBFixedString(1)> Public codeDonnée As String
        'dates à l'heure
        Public dateHeure As Date
        Public températureMaxAir As Single
        Public températureMinAir As Single
        Public températureMoyAir As Single
        Public humiditéRelative As Single
        Public précipitations As Single
        Public débutPluieHeureMinute As Integer
        Public radiationSolaire As Single
        Public températureDuSol5cm As Single
        Public températureDuSol10cm As Single
        Public températureDuSol20cm As Single
        Public vitesseVent As Single
        Public mouillureFeuillageIndiceRelatif As Single
        Public mouillureFeuillageNbMinutes As Integer
        Public feuillageMouillé As Boolean
        Public humiditéRelativePrévSansPluie As Single 'humidité relative sans effet de la pluie
        'Humidité relative des données prévisionnelles est sans effet de la pluie et est gardée en mémoire pour 
        'l'appliquer seulement aux données prévisionnelles qui suivent les données observées lorsqu'elles sont toutes 
        'pluvieuses. L'humidité relative des données prévisionnelles est alors corrigée jusqu'à 100 %.
    End Structure

    ''' <summary>
    ''' Rebuilds tableauA from the station's CIP file alone. The previous content is erased first,
    ''' so this must run before the forecast and normal loaders, which append after the last row.
    ''' When the file cannot be opened or no starting record is found, the table is left empty.
    ''' </summary>
    Public Sub MettreFichCipDansTableauA(ByVal noStation As Integer, ByVal dateDébut As Date, ByVal heureDébut As Integer)

        'Cette subroutine transfère les données du fichier cip du no. de station joint dans le tableauA, dans l'ordre 
        'du fichier, jusqu'à la dernière date de l'année incluse.
        'Paramètres de MettreFichCipDansTableauA: 
        ' noStation  = no. de station choisie parmi le tableau (gtabStationsMétéoChoisies) des données météorologiques 
        '              comme rapporté dans le fichier de stations utilisées,
        ' dateDébut  = donne le jour+mois (Date) où débutera les données du transfert du fichier CIP au tableauA,
        ' heureDébut = donne l'heure où débutera les données correspondantes du jour ci-dessus.
        'N.B.Quand dateDébut=#00:00:00# (minuit) et que heureDébut=-1, la subroutine va lire dans le fichier cip toutes 
        '    les données à partir de la première donnée du fichier.

        Dim fichierCip As Integer 'no. du fichier CIP
        Dim continuerLecture As Boolean '=True si les données peuvent être mises dans le tableauA
        Dim dateDébutCherchée As Date
        Dim dateDébutAnnée As Date
        Dim dateFinCalc As Date 'date de la dernière donnée à mettre dans le tableauA
        Dim msg As String 'message utilisé pour informer l'utilisateur d'une permutation dans l'alternative des cas
        'Structure où est mis l'enregistrement du fichier cip lu, lorsqu'il sera transféré dans le tableauA
        Dim ptabCipra As enrFichMétéoCipra
        Dim ptabEnTêteCip As enrEntêteFichMétéoCipra
        Dim i As Integer
        Dim pn As Integer
        Dim nomFichier As String
        Dim positionCurseurDansFichier As Long


        Const NB_DONNÉES_DANS_TABLEAU_A As Integer = 9001 'nbe de lignes réservées dans tableauA

        'Détermine le début et la fin de l'année courante
        DatesHeuresDébutEtFinAnnée(ANNÉE_COURANTE, dateDébutAnnée, dateFinCalc)

        ' Erased before the file is opened, so a failed open leaves an empty table rather than the
        ' previous station's rows.
        Erase tableauA

        'Ouvre le fichier CIPRA concerné par la station choisie.
        fichierCip = FreeFile()
        ' On success the file stays open and this routine must close it. On failure
        ' OuvrirFichCipra has already logged the cause and closed it.
        continuerLecture = OuvrirFichCipra(noStation, fichierCip)

        If Not continuerLecture Then
            Exit Sub
        End If

        ' Reset because the start search below must set it again. True from the open step only
        ' means the file is usable.
        continuerLecture = False
        'Met en mémoire l'entête du fichier 
        positionCurseurDansFichier = 1
        ' Record 1 is the header. Data record positions are the hour offset from the header's
        ' start hour plus 2.
        FileGet(fichierCip, ptabEnTêteCip, positionCurseurDansFichier)

        '---------------------------------------------------------------------------------------------------------
        'Trouver la position dans le fichier cip de la première donnée à mettre dans le tableauA
        If EOF(fichierCip) Then '(pas de données dans le fichier cip)
            continuerLecture = False
        Else

            ' #12:00:00 AM# is the default Date value and stands for "no date"; -1 stands for "no
            ' hour". The four cases cover every combination of the two.
            Select Case True

                Case dateDébut = #12:00:00 AM# And heureDébut = -1
                    'Tester si une données existe à la date entrée avec #0:00:00# comme date et -1 comme heure
                    'C'est la première donnée à mettre dans le tableauA
                    positionCurseurDansFichier = 2 'on saute l'en-tête
                    ' A file holding only its header reaches end of file here and gives no start.
                    Seek(fichierCip, positionCurseurDansFichier)
                    If EOF(fichierCip) Then
                        continuerLecture = False
                    Else
                        FileGet(fichierCip, ptabCipra, positionCurseurDansFichier)
                        continuerLecture = True
                    End If


                ' Midnight date with an hour: scans forward from the first data record to the
                ' first one whose clock hour equals heureDébut, on any day. If none matches, the
                ' scan ends at end of file and the cause is logged.
                Case dateDébut = #12:00:00 AM# And heureDébut <> -1
                    'Tester si une données existe à la date entrée avec #0:00:00# comme date et l'heure correspondante 
                    'c'est la première donnée à mettre dans le tableauA
                    positionCurseurDansFichier = 2 'on saute l'en-tête
                    Seek(fichierCip, positionCurseurDansFichier)
                    Do While Not EOF(fichierCip)
                        FileGet(fichierCip, ptabCipra, positionCurseurDansFichier)
                        If ptabCipra.dateHeure.Hour = heureDébut Then
                            continuerLecture = True
                            Exit Do
                        End If
                        positionCurseurDansFichier += 1
                    Loop
                    If Not continuerLecture Then
                        nomFichier = Path.Combine(gstrDossierAnnée, gTabStationsMétéoChoisies(noStation).nomFichMétéoCipra)
                        msg = NOM_STATION_PARENTHÈSES_Msg1(gintLangue)
                        msg = ResolveResString(msg, "|1", gTabStationsMétéoChoisies(noStation).nomStation)
                        msg &= ControlChars.NewLine
                        msg &= ResolveResString(ORGANISMBAS_MettreFichCipOuPrvDansTableauA_Msg1(gintLangue), "|1", heureDébut)
                        ÉcrireTexteDansFichierLog(nomFichier & msg)
                        ÉcrireSéparateurMsgDansFichierLog()
                    End If

                Case dateDébut <> #12:00:00 AM# And heureDébut <> -1
                    'Tester si une données existe à la date entrée avec l'heure correspondante 
                    'C'est la première donnée à mettre dans le tableauA
                    dateDébutCherchée = dateDébut.AddHours(heureDébut)
                    ' Direct positioning, which holds only if the file has one record per hour
                    ' with no gap after its header. Example: header start Jan 1 00:00 and wanted
                    ' Jan 3 05:00 give 53 hours, so record 55.
                    positionCurseurDansFichier = DateDiff(DateInterval.Hour, ptabEnTêteCip.dateHeureDébut, 
                                                          dateDébutCherchée) + 2
                    ' A position below 2 means the wanted hour is earlier than the file's first
                    ' record.
                    If positionCurseurDansFichier < 2 Then
                        continuerLecture = False
                    Else
                        Seek(fichierCip, positionCurseurDansFichier)
                        If EOF(fichierCip) Then
                            continuerLecture = False
                        Else
                            FileGet(fichierCip, ptabCipra, positionCurseurDansFichier)
                            continuerLecture = True
                        End If
                    End If
                    If Not continuerLecture Then
                        nomFichier = Path.Combine(gstrDossierAnnée, gTabStationsMétéoChoisies(noStation).nomFichMétéoCipra)
                        msg = NOM_STATION_PARENTHÈSES_Msg1(gintLangue)
                        msg = ResolveResString(msg, "|1", gTabStationsMétéoChoisies(noStation).nomStation)
                        msg &= ControlChars.NewLine
                        msg &= ResolveResString(ORGANISMBAS_MettreFichCipOuPrvDansTableauA_Msg2(gintLangue), 
                                                "|1", LaDateJourMoisAuLong(dateDébutCherchée), 
                                                "|2", heureDébut)
                        ÉcrireTexteDansFichierLog(nomFichier & msg)
                        ÉcrireSéparateurMsgDansFichierLog()
                    End If

                ' Tries hours 0 to 23 of dateDébut and stops at the first one inside the file. An
                ' hour before the file start is skipped. An hour past the end stops the search,
                ' since later hours would be past it too.
                Case dateDébut <> #12:00:00 AM# And heureDébut = -1
                    'Tester s'il existe une donnée ayant dans date= dateDébut + le no. de l'heure désirée 
                    'On ajoute une donnée dans le tableauA lorsque cette donnée se produit dans une des 24 heures 
                    'désirées de la date entrée et que aucune donnée horaire n'avait déjà été mise pour la date à  
                    'l'heure en cours.
                    For i = 0 To 23
                        dateDébutCherchée = dateDébut.AddHours(i)
                        positionCurseurDansFichier = DateDiff(DateInterval.Hour, ptabEnTêteCip.dateHeureDébut,
                                                              dateDébutCherchée) + 2
                        If positionCurseurDansFichier < 2 Then
                            continuerLecture = False
                        Else
                            Seek(fichierCip, positionCurseurDansFichier)
                            If EOF(fichierCip) Then
                                continuerLecture = False
                                Exit For
                            Else
                                FileGet(fichierCip, ptabCipra, positionCurseurDansFichier)
                                continuerLecture = True
                                Exit For
                            End If
                        End If
                    Next i
                    If Not continuerLecture Then
                        nomFichier = Path.Combine(gstrDossierAnnée, gTabStationsMétéoChoisies(noStation).nomFichMétéoCipra)
                        msg = NOM_STATION_PARENTHÈSES_Msg1(gintLangue)
                        msg = ResolveResString(msg, "|1", gTabStationsMétéoChoisies(noStation).nomStation)
                        msg &= ControlChars.NewLine
                        msg &= ResolveResString(ORGANISMBAS_MettreFichCipOuPrvDansTableauA_Msg3(gintLangue), 
                                                "|1", LaDateJourMoisAuLong(dateDébutCherchée))
                        ÉcrireTexteDansFichierLog(nomFichier & msg)
                        ÉcrireSéparateurMsgDansFichierLog()
                    End If

            End Select
        End If

        ' The start search failed. The file is closed and the table stays empty because it was
        ' erased above.
        If Not continuerLecture Then
            'Fermer les fichiers ouverts
            FileClose(fichierCip)
            Exit Sub
        End If

        ' Fixed capacity of 9001 rows, above the 8784 hours of a leap year. It is trimmed to the
        ' rows actually read after the loop.
        ReDim tableauA(NB_DONNÉES_DANS_TABLEAU_A - 1)

        '---------------------------------------------------------------------------------------------------------
        'Mettre les données horaires dans le tableauA
        pn = -1
        ' Restarts at the located record, which becomes the first row.
        Seek(fichierCip, positionCurseurDansFichier)
        Do While Not EOF(fichierCip)
            FileGet(fichierCip, ptabCipra, positionCurseurDansFichier)
            'Sort de la boucle lorsque la date de la donnée lue dépasse dateFinCalc
            If ptabCipra.dateHeure > dateFinCalc Then
                Exit Do
            End If

            pn += 1
            'Ajouter les données disponibles dans tableauA
            tableauA(pn).codeDonnée = "M" 'Donnée mesurée
            tableauA(pn).dateHeure = ptabCipra.dateHeure
            tableauA(pn).températureMaxAir = ptabCipra.températureMaxAir
            tableauA(pn).températureMinAir = ptabCipra.températureMinAir
            tableauA(pn).températureMoyAir = ptabCipra.températureMoyAir
            tableauA(pn).humiditéRelative = ptabCipra.humiditéRelative
            tableauA(pn).précipitations = ptabCipra.précipitations
            tableauA(pn).débutPluieHeureMinute = ptabCipra.débutPluieHeureMinute
            tableauA(pn).radiationSolaire = ptabCipra.radiationSolaire
            tableauA(pn).températureDuSol5cm = ptabCipra.températureDuSol5cm
            tableauA(pn).températureDuSol10cm = ptabCipra.températureDuSol10cm
            tableauA(pn).températureDuSol20cm = ptabCipra.températureDuSol20cm
            tableauA(pn).vitesseVent = ptabCipra.vitesseVent
            tableauA(pn).mouillureFeuillageIndiceRelatif = ptabCipra.mouillureFeuillageIndiceRelatif
            tableauA(pn).mouillureFeuillageNbMinutes = ptabCipra.mouillureFeuillageNbMinAuDessusSeuil

            positionCurseurDansFichier += 1
        Loop

        'Fermer les fichiers ouverts
        FileClose(fichierCip)

        ' The empty table is an erased array, not a zero-length one. The other routines detect it
        ' by letting UBound fail under On Error Resume Next.
        If pn = -1 Then 'pas de donnée
            Erase tableauA
        Else
            ReDim Preserve tableauA(pn) 'No. de la dernière donnée dans le tableauA devient le nouveau Ubound
        End If
    End Sub

    ''' <summary>
    ''' Appends forecast rows after the last row of tableauA. If the table is empty, the start is
    ''' chosen by dateDébut and heureDébut exactly as for the CIP file. Fields the forecast file
    ''' does not carry are -991. Nothing happens when the station has no forecast file name or the
    ''' table already reaches the year end.
    ''' </summary>
    Public Sub MettreFichPrvDansTableauA(ByVal noStation As Integer, ByVal dateDébut As Date, ByVal heureDébut As Integer)

        '--------------------------------------------------------------------------------------------------
        ' MODIFICATIONS:
        '
        ' 28/11/06 (v1.95.8) Remplacé les boucles qui interpolent par des appels à la
        '                    subroutine InterpolationLinéaire()
        ' 00/00/10 (v2.05.06) Rendre le champ débutPuieHeureMinute=-991 pour données prévisionnelles.
        ' 29/07/11 (v2.2.8)  Corrigé humiditéRelative prévisionnelle lorsque la donnée
        '                    prévue est pluvieuse : humidité relative à 100 %
        '--------------------------------------------------------------------------------------------------

        'Cette subroutine transfère les données du fichier prévisionnel du no. de station choisie 
        'dans le tableauA. Les données sont ajoutées par ordre croissant de dates jusqu'à la dernière date incluse. Les 
        'éléments non disponibles sont assignés à -991.
        'Paramètres de MettreFichPrvDansTableauA: 
        ' no. de station,
        '  + jour,
        '  + heure où débutera les données du transfert du fichier prévisionnel lorsque le tableauA est vide.

        'Structure où est mis l'enregistrement du fichier prv lu, lorsqu'il sera transféré dans le tableauA
        Dim ptabPrv As enrFichPrévMétéoCipra
        Dim ptabEnTêtePrv As enrEntêteFichPrévMétéoCipra
        Dim i As Integer
        Dim fichierPrv As Integer 'no. du fichier PRV
        Dim nomFichierPrv As String
        Dim dateNormale As Date
        Dim dateNormale1erHeurePrévue As Date
        Dim continuerLecture As Boolean '=True si les données peuvent être mises dans le tableauA
        Dim dateCalculDébutDate As Date
        Dim dateCalculFinDate As Date
        Dim msg As String 'message utilisé pour informer l'utilisateur d'une permutation dans l'alternative des cas
        Dim pn As Integer
        Dim positionPremièreDonnée As Integer
        Dim positionDonnéeCherchée As Integer
        Dim positionDernièreDonnée As Integer
        Dim nbHeuresAInterpoler As Integer
        Dim noHeure As Integer
        Dim nOIndex_tabHoraireA As Integer
        Dim xA As Integer
        Dim xB As Integer
        Dim xiA As Integer
        Dim pyA As Single
        Dim pyB As Single
        Dim yiA As Double
        Dim positionCurseurDansFichier As Long


        Const NB_DONNÉES_DANS_TABLEAU_A As Integer = 9001 'nbe de lignes réservées dans tableauA

        If gTabStationsMétéoChoisies(noStation).nomFichPrévMétéoCipra = "" Then
            Exit Sub
        End If

        'Obtenir les dates de début et de fin de l'année choisie
        DatesHeuresDébutEtFinAnnée(ANNÉE_COURANTE, dateCalculDébutDate, dateCalculFinDate)

        'Obtenir le nb de données dans tableauA
        pn = 0 : On Error Resume Next : pn = UBound(tableauA) - LBound(tableauA) + 1 : On Error GoTo 0
        ' With existing rows, forecasts must begin exactly one hour after the last row, so the
        ' hourly series has no gap.
        If pn > 0 Then
            'Les données prévisionnelles suivront la dernière donnée observée de tableauA
            dateNormale1erHeurePrévue = tableauA(UBound(tableauA)).dateHeure.AddHours(1)

            'Vérifier que la date suivante fait partie de l'année
            If dateNormale1erHeurePrévue > dateCalculFinDate Then
                Exit Sub
            End If
        End If

        nomFichierPrv = Path.Combine(gstrDossierAnnée, gTabStationsMétéoChoisies(noStation).nomFichPrévMétéoCipra)
        fichierPrv = FreeFile()
        ' Only FileOpen goes to the handler. Errors after On Error GoTo 0 reach the caller.
        On Error GoTo ErreurOuvrirFichier
        FileOpen(fichierPrv, nomFichierPrv, 
                 OpenMode.Random, OpenAccess.Read, OpenShare.LockWrite, Len(ptabPrv))
        On Error GoTo 0

        'Vérifier que le fichier ouvert n'est pas vide
        If LOF(fichierPrv) = 0 Then
            msg = nomFichierPrv & ResolveResString(NOM_STATION_PARENTHÈSES_Msg1(gintLangue), 
                                                   "|1", gTabStationsMétéoChoisies(noStation).nomStation)
            msg &= ControlChars.NewLine & FICH_VIDE_Msg2(gintLangue)
            ÉcrireTexteDansFichierLog(msg)
            ÉcrireSéparateurMsgDansFichierLog()
            FileClose(fichierPrv)
            Exit Sub
        End If

        'Vérifier que la version du fichier est celle utilisée par cet utilitaire
        continuerLecture = VérifierVersionFichPrv(fichierPrv)
        If Not continuerLecture Then
            msg = MSG_ERREUR(gintLangue) & vbNewLine & nomFichierPrv & vbNewLine _
                            & MSG_FORMAT_FICHIER_INCORRECT(gintLangue)
            ÉcrireTexteDansFichierLog(msg)
            ÉcrireSéparateurMsgDansFichierLog()
            FileClose(fichierPrv)
            Exit Sub
        End If

        'Vérifier que l'année du fichier prv==Année_Courante
        FileGet(fichierPrv, ptabEnTêtePrv, 1)

        If ptabEnTêtePrv.année <> ANNÉE_COURANTE Then
            msg = MSG_ERREUR(gintLangue) & vbNewLine & nomFichierPrv & vbNewLine _
                            & ResolveResString(FICH_NE_CONTIENT_PAS_LA_BONNE_ANNÉE_Msg2(gintLangue), 
                                               "|1", ptabEnTêtePrv.année, 
                                               "|2", gstrDossierAnnée)
            ÉcrireTexteDansFichierLog(msg)
            ÉcrireSéparateurMsgDansFichierLog()
            FileClose(fichierPrv)
            Exit Sub
        End If

        '---------------------------------------------------------------------------------------------------------
        ' Trouver la position dans le fichier prv de la première donnée à mettre dans le tableauA
        '---------------------------------------------------------------------------------------------------------
        continuerLecture = False
        If pn = 0 Then '(pas de données dans tableauA)
            Select Case True
                Case dateDébut = #12:00:00 AM# And heureDébut = -1
                    'Tester si une données existe à la date entrée avec #0:00:00# comme date et -1 comme heure
                    'C'est la première donnée à mettre dans le tableauA
                    positionCurseurDansFichier = 2 'on saute l'en-tête
                    Seek(fichierPrv, positionCurseurDansFichier)

                    If EOF(fichierPrv) Then
                        continuerLecture = False
                    Else
                        FileGet(fichierPrv, ptabPrv, positionCurseurDansFichier)
                        continuerLecture = True
                    End If
                Case dateDébut = #12:00:00 AM# And heureDébut <> -1
                    'Tester si une données existe à la date entrée avec #0:00:00# comme date et l'heure correspondante 
                    'c'est la première donnée à mettre dans le tableauA
                    positionCurseurDansFichier = 2 'on saute l'en-tête
                    Seek(fichierPrv, positionCurseurDansFichier)
                    Do While Not EOF(fichierPrv)
                        FileGet(fichierPrv, ptabPrv, positionCurseurDansFichier)
                        If ptabPrv.dateHeure.Hour = heureDébut Then
                            continuerLecture = True
                            Exit Do
                        End If
                        positionCurseurDansFichier += 1
                    Loop

                    If Not continuerLecture Then
                        msg = nomFichierPrv & ResolveResString(NOM_STATION_PARENTHÈSES_Msg1(gintLangue), 
                                                               "|1", gTabStationsMétéoChoisies(noStation).nomStation)
                        msg &= ControlChars.NewLine
                        msg &= ResolveResString(ORGANISMBAS_MettreFichCipOuPrvDansTableauA_Msg1(gintLangue), 
                                                "|1", heureDébut)
                        ÉcrireTexteDansFichierLog(msg)
                        ÉcrireSéparateurMsgDansFichierLog()
                    End If
                Case dateDébut <> #12:00:00 AM# And heureDébut <> -1
                    'Tester si une données existe à la date entrée avec l'heure correspondante 
                    'C'est la première donnée à mettre dans le tableauA
                    dateNormale = dateDébut.AddHours(heureDébut)
                    positionCurseurDansFichier = DateDiff(DateInterval.Hour, ptabEnTêtePrv.dateHeureDébut, 
                                                          dateNormale) + 2
                    If positionCurseurDansFichier < 2 Then
                        continuerLecture = False
                    Else
                        Seek(fichierPrv, positionCurseurDansFichier)
                        If EOF(fichierPrv) Then
                            continuerLecture = False
                        Else
                            FileGet(fichierPrv, ptabPrv, positionCurseurDansFichier)
                            continuerLecture = True
                        End If
                    End If
                    If Not continuerLecture Then
                        msg = nomFichierPrv & ResolveResString(NOM_STATION_PARENTHÈSES_Msg1(gintLangue), 
                                                               "|1", gTabStationsMétéoChoisies(noStation).nomStation)
                        msg &= ControlChars.NewLine & ResolveResString(ORGANISMBAS_MettreFichCipOuPrvDansTableauA_Msg2(gintLangue), 
                                                                       "|1", LaDateJourMoisAuLong(dateNormale), 
                                                                       "|2", heureDébut)
                        ÉcrireTexteDansFichierLog(msg)
                        ÉcrireSéparateurMsgDansFichierLog()
                    End If

                Case dateDébut <> #12:00:00 AM# And heureDébut = -1
                    'Tester s'il existe une donnée ayant dans date= dateDébut + le no. de l'heure désirée 
                    'On ajoute une donnée dans le tableauA lorsque cette donnée se produit dans une des 24 heures 
                    'désirées de la date entrée et que aucune donnée horaire n'avait déjà été mise pour la date à  
                    'l'heure en cours.
                    For i = 0 To 23
                        dateNormale = dateDébut.AddHours(i)
                        positionCurseurDansFichier = DateDiff(DateInterval.Hour, ptabEnTêtePrv.dateHeureDébut, 
                                                              dateNormale) + 2
                        If positionCurseurDansFichier < 2 Then
                            continuerLecture = False
                        Else
                            Seek(fichierPrv, positionCurseurDansFichier)
                            If EOF(fichierPrv) Then
                                continuerLecture = False
                                Exit For
                            Else
                                FileGet(fichierPrv, ptabPrv, positionCurseurDansFichier)
                                continuerLecture = True
                                Exit For
                            End If
                        End If
                    Next i
                    If Not continuerLecture Then
                        msg = nomFichierPrv & ResolveResString(NOM_STATION_PARENTHÈSES_Msg1(gintLangue), 
                                                               "|1", gTabStationsMétéoChoisies(noStation).nomStation)
                        msg &= ControlChars.NewLine & ResolveResString(ORGANISMBAS_MettreFichCipOuPrvDansTableauA_Msg3(gintLangue), 
                                                                       "|1", LaDateJourMoisAuLong(dateNormale))
                        ÉcrireTexteDansFichierLog(msg)
                        ÉcrireSéparateurMsgDansFichierLog()
                    End If
            End Select
        Else '(il y a déjà des données observées dans tableauA)
            'Position dans le fichier prv de l'heure qui suit la dernière donnée de tableauA
            positionPremièreDonnée = 2
            ' Positions are counted as for the CIP file: hour offset from the header start, plus
            ' 2. The last position comes from the header's end hour, not from the file length.
            positionDonnéeCherchée = CInt(DateDiff(DateInterval.Hour, ptabEnTêtePrv.dateHeureDébut, 
                                                   dateNormale1erHeurePrévue) + 2)
            positionDernièreDonnée = CInt(DateDiff(DateInterval.Hour, ptabEnTêtePrv.dateHeureDébut, 
                                                   ptabEnTêtePrv.dateHeureFin) + 2)
            ' The hour after the last row lies inside the file, so reading starts there and
            ' earlier forecast hours are skipped.
            If positionPremièreDonnée <= positionDonnéeCherchée And positionDonnéeCherchée <= positionDernièreDonnée Then
                positionCurseurDansFichier = positionDonnéeCherchée
                continuerLecture = True
            ElseIf positionDonnéeCherchée < positionPremièreDonnée Then
                'Le fichier prv débute après l'heure qui suit la dernière donnée observée
                positionCurseurDansFichier = positionPremièreDonnée
                ' The forecast file starts later than the hour after the last row.
                ' nbHeuresAInterpoler counts the missing hours. Example: last row at 12:00 and
                ' file start at 15:00 give a wanted position of 0, so 2 hours (13:00 and 14:00) to
                ' interpolate. Gaps of more than 3 hours are refused and no forecast is appended.
                nbHeuresAInterpoler = positionPremièreDonnée - positionDonnéeCherchée
                If nbHeuresAInterpoler <= 3 Then
                    continuerLecture = True
                    ' The first forecast record is the right end point of every interpolation
                    ' below. If the file has no data record, no hour is added.
                    Seek(fichierPrv, positionCurseurDansFichier)
                    If Not EOF(fichierPrv) Then
                        FileGet(fichierPrv, ptabPrv, positionCurseurDansFichier)
                        'Interpoler les heures manquantes entre la dernière donnée observée et la première donnée prévue
                        nOIndex_tabHoraireA = UBound(tableauA)
                        ReDim Preserve tableauA(UBound(tableauA) + nbHeuresAInterpoler)
                        ' Each pass fills the next hour by interpolating at x=1 between the row
                        ' just written (x=0) and the first forecast record (x=noHeure+1), so the
                        ' interval shrinks by one hour each time. Example: 10 at 12:00 and 16 at
                        ' 15:00 give 12 at 13:00; then 12 at 13:00 and 16 at 15:00 give 14 at
                        ' 14:00.
                        For noHeure = nbHeuresAInterpoler To 1 Step -1
                            nOIndex_tabHoraireA += 1
                            tableauA(nOIndex_tabHoraireA).codeDonnée = "P" 'Donnée prévue
                            tableauA(nOIndex_tabHoraireA).dateHeure = tableauA(nOIndex_tabHoraireA - 1).dateHeure.AddHours(1)
                            xA = 0
                            xiA = xA + 1
                            xB = xA + noHeure + 1

                            pyA = tableauA(nOIndex_tabHoraireA - 1).températureMaxAir
                            pyB = ptabPrv.températureMaxAir
                            InterpolationLinéaire(xA, pyA, xB, pyB, xiA, yiA)
                            ' Rounded to three decimals by formatting and parsing back.
                            tableauA(nOIndex_tabHoraireA).températureMaxAir = CSng(Format(yiA, "0.000"))

                            pyA = tableauA(nOIndex_tabHoraireA - 1).températureMinAir
                            pyB = ptabPrv.températureMinAir
                            InterpolationLinéaire(xA, pyA, xB, pyB, xiA, yiA)
                            tableauA(nOIndex_tabHoraireA).températureMinAir = CSng(Format(yiA, "0.000"))

                            pyA = tableauA(nOIndex_tabHoraireA - 1).températureMoyAir
                            pyB = ptabPrv.températureMoyAir
                            InterpolationLinéaire(xA, pyA, xB, pyB, xiA, yiA)
                            tableauA(nOIndex_tabHoraireA).températureMoyAir = CSng(Format(yiA, "0.000"))

                            pyA = tableauA(nOIndex_tabHoraireA - 1).humiditéRelative
                            pyB = ptabPrv.humiditéRelative
                            InterpolationLinéaire(xA, pyA, xB, pyB, xiA, yiA)
                            tableauA(nOIndex_tabHoraireA).humiditéRelative = CSng(Format(yiA, "0.000"))

                            pyA = tableauA(nOIndex_tabHoraireA - 1).précipitations
                            pyB = ptabPrv.précipitations
                            InterpolationLinéaire(xA, pyA, xB, pyB, xiA, yiA)
                            tableauA(nOIndex_tabHoraireA).précipitations = CSng(Format(yiA, "0.000"))

                            ' The forecast file has none of these fields, so they are marked -991.
                            ' RemplacerHreMinDébutPluieManquantDansTableauA replaces a -991 rain
                            ' start.
                            tableauA(nOIndex_tabHoraireA).débutPluieHeureMinute = -991
                            tableauA(nOIndex_tabHoraireA).radiationSolaire = -991
                            tableauA(nOIndex_tabHoraireA).températureDuSol5cm = -991
                            tableauA(nOIndex_tabHoraireA).températureDuSol10cm = -991
                            tableauA(nOIndex_tabHoraireA).températureDuSol20cm = -991

                            pyA = tableauA(nOIndex_tabHoraireA - 1).vitesseVent
                            pyB = ptabPrv.vitesseVent
                            ' Wind is interpolated only when both end points are present.
                            ' Otherwise the hour gets -991 rather than a value pulled toward the
                            ' sentinel.
                            If pyA <> -991 And pyB <> -991 Then
                                InterpolationLinéaire(xA, pyA, xB, pyB, xiA, yiA)
                            Else
                                yiA = -991
                            End If
                            tableauA(nOIndex_tabHoraireA).vitesseVent = CSng(Format(yiA, "0.000"))

                            tableauA(nOIndex_tabHoraireA).mouillureFeuillageIndiceRelatif = -991
                            tableauA(nOIndex_tabHoraireA).mouillureFeuillageNbMinutes = -991
                        Next noHeure
                    End If
                Else
                    ' Gap over 3 hours: logged, the file is closed below and the table is
                    ' unchanged.
                    continuerLecture = False
                    msg = ResolveResString(ORGANISMBAS_MettreFichPrvDansTableauA_Msg1(gintLangue), "|1", nomFichierPrv)
                    ÉcrireTexteDansFichierLog(msg)
                    ÉcrireSéparateurMsgDansFichierLog()
                End If
            Else
                ' The hour after the last row is past the file's last record: logged, nothing
                ' appended.
                continuerLecture = False
                msg = ResolveResString(ORGANISMBAS_MettreFichPrvDansTableauA_Msg2(gintLangue), "|1", nomFichierPrv)
                ÉcrireTexteDansFichierLog(msg)
                ÉcrireSéparateurMsgDansFichierLog()
            End If
        End If

        If Not continuerLecture Then
            'Fermer les fichiers ouverts
            FileClose(fichierPrv)
            Exit Sub
        End If

        ' Mettre après les données horaires dans tableauA les données prévisionnelles du fichier prv
        '---------------------------------------------------------------------------------------------------------
        nOIndex_tabHoraireA = -1 : On Error Resume Next : nOIndex_tabHoraireA = UBound(tableauA) : On Error GoTo 0
        ' Grown to the fixed capacity before appending, then trimmed after the loop to the last
        ' row written.
        ReDim Preserve tableauA(NB_DONNÉES_DANS_TABLEAU_A - 1)

        Seek(fichierPrv, positionCurseurDansFichier)
        Do While Not EOF(fichierPrv)
            FileGet(fichierPrv, ptabPrv, positionCurseurDansFichier)
            'Sort de la boucle aussitôt qu'un enr. du fichier prv a une date > à dateCalculFinDate
            If ptabPrv.dateHeure > dateCalculFinDate Then
                Exit Do
            End If
            'Ajouter les données dans tableauA
            nOIndex_tabHoraireA += 1
            tableauA(nOIndex_tabHoraireA).codeDonnée = "P" 'Donnée prévue
            tableauA(nOIndex_tabHoraireA).dateHeure = ptabPrv.dateHeure
            tableauA(nOIndex_tabHoraireA).températureMaxAir = ptabPrv.températureMaxAir
            tableauA(nOIndex_tabHoraireA).températureMinAir = ptabPrv.températureMinAir
            tableauA(nOIndex_tabHoraireA).températureMoyAir = ptabPrv.températureMoyAir
            tableauA(nOIndex_tabHoraireA).humiditéRelative = ptabPrv.humiditéRelative
            tableauA(nOIndex_tabHoraireA).précipitations = ptabPrv.précipitations
            tableauA(nOIndex_tabHoraireA).débutPluieHeureMinute = -991
            tableauA(nOIndex_tabHoraireA).radiationSolaire = -991
            tableauA(nOIndex_tabHoraireA).températureDuSol5cm = -991
            tableauA(nOIndex_tabHoraireA).températureDuSol10cm = -991
            tableauA(nOIndex_tabHoraireA).températureDuSol20cm = -991
            tableauA(nOIndex_tabHoraireA).vitesseVent = ptabPrv.vitesseVent
            tableauA(nOIndex_tabHoraireA).mouillureFeuillageIndiceRelatif = -991
            tableauA(nOIndex_tabHoraireA).mouillureFeuillageNbMinutes = -991
            positionCurseurDansFichier += 1
        Loop

        'Fermer le fichier ouvert
        FileClose(fichierPrv)

        'On met à jour le nb. d'enr. dans tableauA
        If nOIndex_tabHoraireA = -1 Then
            Erase tableauA
        Else
            ReDim Preserve tableauA(nOIndex_tabHoraireA)
        End If

        'Mettre à la colonne humiditéRelativePrévSansPluie des lignes prévues la valeur de humiditéRelative
        '--------------------------------------------------------------------------------------
        pn = 0 : On Error Resume Next : pn = UBound(tableauA) - LBound(tableauA) + 1 : On Error GoTo 0
        ' Walks back from the last row and stops at the first row that is not "P", so only the
        ' trailing forecast block is touched, including interpolated hours. Each of those rows
        ' keeps its forecast humidity in humiditéRelativePrévSansPluie before any change below.
        If pn > 0 Then
            'Parcourir tableauA de son dernier enr. vers son 1er enr.
            For nOIndex_tabHoraireA = UBound(tableauA) To LBound(tableauA) Step -1
                If tableauA(nOIndex_tabHoraireA).codeDonnée = "P" Then
                    tableauA(nOIndex_tabHoraireA).humiditéRelativePrévSansPluie = tableauA(nOIndex_tabHoraireA).humiditéRelative
                    ' Precipitation of 1 or more forces humidity to 100. Smaller amounts keep the
                    ' forecast value.
                    If tableauA(nOIndex_tabHoraireA).précipitations >= 1 Then
                        tableauA(nOIndex_tabHoraireA).humiditéRelative = 100
                    End If

                Else
                    'Sortir de la boucle aussitôt que l'enr. n'est pas une donnée prévue
                    Exit For
                End If
            Next nOIndex_tabHoraireA
        End If

        Exit Sub

' Reached only from FileOpen, so no file is open here. Error 70 is the Visual Basic "permission
' denied" error, for example a conflicting share lock.
ErreurOuvrirFichier:
        Select Case Err.Number
            Case 70
                msg = MSG_ERREUR(gintLangue) & vbNewLine & nomFichierPrv _
                    & vbNewLine & ERR_FICHIER_Msg8(gintLangue)
                ÉcrireTexteDansFichierLog(msg)
                ÉcrireSéparateurMsgDansFichierLog()
            Case Else
                msg = MSG_ERREUR(gintLangue) & vbNewLine & ResolveResString(MSG_ERREUR_NO(gintLangue), 
                                                                            "|1", Err.Number) _
                    & vbNewLine & Err.Description
                ÉcrireTexteDansFichierLog(msg)
                ÉcrireSéparateurMsgDansFichierLog()
        End Select

    End Sub

    ''' <summary>
    ''' Appends one "N" row per hour through dateFinCalc inclusive. The first row is the hour after
    ''' the last existing row, or the start given by dateDébut and heureDébut when the table is
    ''' empty. A variable whose flag is False gets -991, as does every field without a normal. On an
    ''' error from the temperature or humidity normals, the table is cut back to the rows it held
    ''' before the call.
    ''' </summary>
    Public Sub MettreNormalesDansTableauA(ByVal noStation As Integer, 
                                          ByVal dateDébut As Date, ByVal heureDébut As Integer, 
                                          ByVal blnTempMax As Boolean, ByVal blnTempMin As Boolean, 
                                          ByVal blnTempMoy As Boolean, ByVal blnHumRel As Boolean, 
                                          ByVal blnPréc As Boolean)

        '--------------------------------------------------------------------------------------------------
        ' MODIFICATIONS:
        '
        ' 00/00/10 (v2.05.06) Rendre le champ débutPuieHeureMinute=-991 pour données normales.
        '--------------------------------------------------------------------------------------------------

        'Cette subroutine transfère les données normales du no. de station choisie dans le tableauA. Les données sont 
        'ajoutées par ordre croissant de dates jusqu'à la fin de l'année (31 décembre). Les éléments 
        'non disponibles sont assignés à -991.
        'Paramètres de MettreNormalesDansTableauA: 
        ' no. de station,
        '  + date et heure où débuteront les données normales lorsque le tableauA est vide,
        '  + choix des variables normales à calculer.
        'Si tableauA contient déjà des données (observées ou prévues), les données normales sont ajoutées à partir  
        'de l'heure qui suit la dernière donnée de tableauA.
        'Autrement, tableauA est vide et toutes les données normales sont mises dans celui-ci.

        Dim dateFinCalc As Date 'date de la dernière donnée à mettre dans le tableauA
        Dim dateDébutCalc As Date
        Dim dateDernièreDonnéeCalc As Date
        Dim ptabHumRel() As Single
        Dim ptabTempMax() As Single
        Dim ptabTempMin() As Single
        Dim ptabTempMoy() As Single
        Dim longitude As Single
        Dim latitude As Single
        Dim fuseauHoraire As Single
        Dim msgErr As String
        Dim i As Integer
        Dim j As Integer
        Dim pdate As Date
        Dim nDonnéesDéjàDansTab As Integer
        Dim index_tabHoraireA As Integer
        Dim NbHeuresDonnéesAPrévoir As Integer
        Dim NoPosition As Integer


        'Initialisation
        ' The location is the station's own. The normals come from the normal site found for it
        ' below.
        latitude = gTabStationsMétéoChoisies(noStation).latitude
        longitude = gTabStationsMétéoChoisies(noStation).longitude
        fuseauHoraire = gTabStationsMétéoChoisies(noStation).fuseauHoraire

        'Obtenir les dates de début et de fin de l'année choisie
        DatesHeuresDébutEtFinAnnée(ANNÉE_COURANTE, dateDébutCalc, dateFinCalc)

        'Obtenir le nb de données dans tableauA
        nDonnéesDéjàDansTab = 0 : On Error Resume Next : nDonnéesDéjàDansTab = UBound(tableauA) - LBound(tableauA) + 1 : On Error GoTo 0
        ' With existing rows, normals start one hour after the last row. If that hour is past
        ' dateFinCalc, nothing is added.
        If nDonnéesDéjàDansTab > 0 Then
            dateDernièreDonnéeCalc = tableauA(UBound(tableauA)).dateHeure.AddHours(1)

            'Vérifier que la date suivante fait partie de l'année
            If dateDernièreDonnéeCalc > dateFinCalc Then
                Exit Sub
            End If

        Else 'nDonnéesDéjàDansTab <= 0
            Select Case True
                ' Empty table with both sentinels: normals start at the first hour of the year.
                Case dateDébut = #12:00:00 AM# And heureDébut = -1
                    dateDernièreDonnéeCalc = dateDébutCalc
                Case dateDébut = #12:00:00 AM# And heureDébut <> -1
                    dateDernièreDonnéeCalc = dateDébutCalc.AddHours(heureDébut)
                Case dateDébut <> #12:00:00 AM# And heureDébut <> -1
                    dateDernièreDonnéeCalc = dateDébut.AddHours(heureDébut)
                ' A date without an hour starts the normals at midnight of that date.
                Case dateDébut <> #12:00:00 AM# And heureDébut = -1
                    dateDernièreDonnéeCalc = dateDébut.AddHours(0)
            End Select
        End If

        ' Inclusive count of hours. Example: from 22:00 to 23:00 of the same day gives 1 + 1 = 2
        ' rows.
        NbHeuresDonnéesAPrévoir = 
            DateDiff(DateInterval.Hour, dateDernièreDonnéeCalc, dateFinCalc) + 1

        'Réserver de l'espace dans tableauA pour mettre les données normales
        If nDonnéesDéjàDansTab = 0 Then
            index_tabHoraireA = 0
            ' Empty table: the normals make up the whole table, starting at row 0.
            ReDim tableauA(NbHeuresDonnéesAPrévoir - 1)
        Else
            index_tabHoraireA = UBound(tableauA) + 1
            ' Existing rows are kept. The normals start at index_tabHoraireA, just after them.
            ReDim Preserve tableauA(UBound(tableauA) + NbHeuresDonnéesAPrévoir)
        End If

        'Mettre les données dans le tableauA
        pdate = dateDernièreDonnéeCalc
        ' Codes and dates are set first. The value fields are filled below in the same row order.
        For i = index_tabHoraireA To UBound(tableauA)
            tableauA(i).codeDonnée = "N" 'Donnée normale
            tableauA(i).dateHeure = pdate
            pdate = pdate.AddHours(1)
        Next

        'Rechercher le site normal utilisé ou le plus proche du site désiré
        '---------------------------------------------------------------------------
        InitialiserTableauCoefficientsNormales()
        ' TrouverNoSiteLePlusProche picks the site from the station's latitude and longitude. It
        ' relies on the coefficient table initialized on the line before.
        NoPosition = TrouverNoSiteLePlusProche(latitude, longitude)

        'Remplacer les températures max et min dans le tableauA
        '------------------------------------------------------

        If blnTempMax Or blnTempMin Or blnTempMoy Then
            'Associer au tableaux de températures max, min et moy le site normal choisi
            On Error GoTo ErreurCalcNormales
            ' The loop below reads the returned arrays in step with the new rows, so each array
            ' must hold one value per hour from dateDernièreDonnéeCalc to dateFinCalc, in that
            ' order.
            NormalesHorairesTMaxTMinTMoy(NoPosition, latitude, longitude, fuseauHoraire, dateDernièreDonnéeCalc, 
                                         dateFinCalc, ptabTempMax, ptabTempMin, ptabTempMoy)
            On Error GoTo 0
            'Remplacer dans le tableauA les températures max, min et moy. par les données normales
            j = LBound(ptabTempMax)
            For i = index_tabHoraireA To UBound(tableauA)
                'Remplacer chaque fois une par une les valeurs des tableaux de normales dans le tableauA
                If blnTempMax Then
                    tableauA(i).températureMaxAir = ptabTempMax(j)
                Else
                    tableauA(i).températureMaxAir = -991
                End If
                If blnTempMin Then
                    tableauA(i).températureMinAir = ptabTempMin(j)
                Else
                    tableauA(i).températureMinAir = -991
                End If
                If blnTempMoy Then
                    tableauA(i).températureMoyAir = ptabTempMoy(j)
                Else
                    tableauA(i).températureMoyAir = -991
                End If
                j += 1
            Next
            Erase ptabTempMax
            Erase ptabTempMin
            Erase ptabTempMoy
        Else
            For i = index_tabHoraireA To UBound(tableauA)
                tableauA(i).températureMaxAir = -991
                tableauA(i).températureMinAir = -991
                tableauA(i).températureMoyAir = -991
            Next
        End If

        'Remplacer l'humidité relative dans le tableauA
        '----------------------------------------------

        If blnHumRel Then

            '---------------------------------------------------------------------------------------------------------
            'Produire les données normales horaires humRel et mettre dans le tableauA
            '---------------------------------------------------------------------------
            On Error GoTo ErreurCalcNormales
            NormalesHorairesHumRel(NoPosition, latitude, longitude, fuseauHoraire, dateDernièreDonnéeCalc, 
                                   dateFinCalc, ptabHumRel)
            On Error GoTo 0
            'Remplacer dans le tableauA l'humidité relative par les données normales
            j = LBound(ptabHumRel)
            For i = index_tabHoraireA To UBound(tableauA)
                tableauA(i).humiditéRelative = ptabHumRel(j)
                j += 1
            Next
            Erase ptabHumRel
        Else
            For i = index_tabHoraireA To UBound(tableauA)
                tableauA(i).humiditéRelative = -991
            Next
        End If

        'Remplacer les précipitations dans le tableauA
        '-----------------------------------------------

        If blnPréc Then

            '---------------------------------------------------------------------------------------------------------
            'Produire les données normales horaires précip et mettre dans le tableauA
            '---------------------------------------------------------------------------
            NormalesHorairesPrécip(NoPosition, dateDernièreDonnéeCalc, dateFinCalc, ptabHumRel)
            'Remplacer dans le tableauA les précipitations par les données normales
            j = LBound(ptabHumRel)
            ' The precipitation normals come back in ptabHumRel, reused as the buffer, and are
            ' copied the same way as humidity.
            For i = index_tabHoraireA To UBound(tableauA)
                tableauA(i).précipitations = ptabHumRel(j)
                j += 1
            Next
            Erase ptabHumRel
        Else
            For i = index_tabHoraireA To UBound(tableauA)
                tableauA(i).précipitations = -991
            Next
        End If

        'Mettre -991 pour les autres champs de données
        '---------------------------------------------
        For i = index_tabHoraireA To UBound(tableauA)
            tableauA(i).débutPluieHeureMinute = -991
            tableauA(i).radiationSolaire = -991
            tableauA(i).températureDuSol5cm = -991
            tableauA(i).températureDuSol10cm = -991
            tableauA(i).températureDuSol20cm = -991
            tableauA(i).vitesseVent = -991
            tableauA(i).mouillureFeuillageIndiceRelatif = -991
            tableauA(i).mouillureFeuillageNbMinutes = -991
        Next

        Exit Sub

' The error is logged, then the table is restored to its size before this call. If it was empty it
' is erased. Otherwise it is cut to its former length, which drops the normal rows added here.
ErreurCalcNormales:

        msgErr = MSG_ERREUR(gintLangue) & vbNewLine & 
            ResolveResString(MSG_ERREUR_NO(gintLangue), "|1", Err.Number) & vbNewLine & 
            Err.Description
        ÉcrireTexteDansFichierLog(msgErr)
        ÉcrireSéparateurMsgDansFichierLog()

        If nDonnéesDéjàDansTab = 0 Then
            Erase tableauA
            Exit Sub
        End If

        ReDim Preserve tableauA(nDonnéesDéjàDansTab - 1)

    End Sub

    ''' <summary>
    ''' Opens the station's CIP file under noFichCip, with the record length of enrFichMétéoCipra.
    ''' It returns True only when the file is not empty, its version is accepted and its header year
    ''' equals ANNÉE_COURANTE; the file then stays open. Every other outcome is logged and returns
    ''' False with the file closed.
    ''' </summary>
    Private Function OuvrirFichCipra(ByVal noStation As Integer, ByVal noFichCip As Integer) As Boolean

        '--------------------------------------------------------------------------------------------------
        ' MODIFICATIONS:
        '
        ' 04/05/09 (v2.05)  Fonction au lieu de sub et retourne un code Boolean de réussite de l'ouverture
        '--------------------------------------------------------------------------------------------------

        Dim ptabCipra As enrFichMétéoCipra 'utilisée pour définir la longueur des enregistrements
        Dim ptabEnTêteCip As enrEntêteFichMétéoCipra 'en-tête du fichier
        Dim msg As String
        Dim nomFichier As String

        nomFichier = Path.Combine(gstrDossierAnnée, gTabStationsMétéoChoisies(noStation).nomFichMétéoCipra)
        On Error GoTo ErreurOuvrirFichier
        ' Same sharing as the forecast file: readers are allowed, writers are refused while it is
        ' open.
        FileOpen(noFichCip, nomFichier, 
                 OpenMode.Random, OpenAccess.Read, OpenShare.LockWrite, Len(ptabCipra))
        On Error GoTo 0

        'Vérifier si le fichier contient des données
        '-------------------------------------------
        If LOF(noFichCip) = 0 Then 'fichier vide
            msg = nomFichier & ResolveResString(NOM_STATION_PARENTHÈSES_Msg1(gintLangue), 
                                                "|1", gTabStationsMétéoChoisies(noStation).nomStation)
            msg &= ControlChars.NewLine & FICH_VIDE_Msg2(gintLangue)
            ÉcrireTexteDansFichierLog(msg)
            ÉcrireSéparateurMsgDansFichierLog()
            FileClose(noFichCip)
            Return False
        End If

        If VérifierVersionFichCip(noFichCip) = False Then
            msg = MSG_ERREUR(gintLangue) & vbNewLine & nomFichier & vbNewLine _
                            & MSG_FORMAT_FICHIER_INCORRECT(gintLangue)
            ÉcrireTexteDansFichierLog(msg)
            ÉcrireSéparateurMsgDansFichierLog()
            FileClose(noFichCip)
            Return False
        End If

        ' The header is record 1.
        FileGet(noFichCip, ptabEnTêteCip, 1)
        If ptabEnTêteCip.année <> ANNÉE_COURANTE Then
            msg = MSG_ERREUR(gintLangue) & vbNewLine & nomFichier & vbNewLine _
                            & ResolveResString(FICH_NE_CONTIENT_PAS_LA_BONNE_ANNÉE_Msg2(gintLangue), 
                                               "|1", ptabEnTêteCip.année, "|2", gstrDossierAnnée)
            ÉcrireTexteDansFichierLog(msg)
            ÉcrireSéparateurMsgDansFichierLog()
            FileClose(noFichCip)
            Return False
        End If

        Return True

ErreurOuvrirFichier:
        Select Case Err.Number
            Case 70
                msg = MSG_ERREUR(gintLangue) & vbNewLine & nomFichier _
                    & vbNewLine & ERR_FICHIER_Msg8(gintLangue)
                ÉcrireTexteDansFichierLog(msg)
                ÉcrireSéparateurMsgDansFichierLog()
            Case Else
                msg = MSG_ERREUR(gintLangue) & vbNewLine & ResolveResString(MSG_ERREUR_NO(gintLangue), 
                                                                            "|1", Err.Number) _
                        & vbNewLine & Err.Description
                ÉcrireTexteDansFichierLog(msg)
                ÉcrireSéparateurMsgDansFichierLog()
        End Select
        FileClose(noFichCip)
        Return False

    End Function

    ''' <summary>
    ''' Gives every row a rain start as hour*100+minute. A row with rain and no known minute gets
    ''' half an hour before its own hour. A row without rain gets its own hour with minute 0,
    ''' replacing any value it had.
    ''' </summary>
    Public Sub RemplacerHreMinDébutPluieManquantDansTableauA()

        Dim nOIndex_tabHoraireA As Integer
        Dim pn As Integer

        'Nb d'enr. du tableauA
        pn = 0 : On Error Resume Next : pn = UBound(tableauA) - LBound(tableauA) + 1 : On Error GoTo 0
        If pn = 0 Then Exit Sub

        For nOIndex_tabHoraireA = LBound(tableauA) To UBound(tableauA)
            'Si la donnée était manquante
            If tableauA(nOIndex_tabHoraireA).débutPluieHeureMinute = -991 Then
                ' -) Si précipitation présence de pluie
                If tableauA(nOIndex_tabHoraireA).précipitations > 0 Then
                    ' Rain start set to half an hour before the row's hour, as hhmm. Example: a
                    ' 14:00 row gives 13:30, stored as 1330. A 00:00 row gives 23:30 of the
                    ' previous day, stored as 2330.
                    tableauA(nOIndex_tabHoraireA).débutPluieHeureMinute = 
                        (tableauA(nOIndex_tabHoraireA).dateHeure.AddMinutes(-30).Hour) * 100 + 30
                Else
                    'Aucune précipitation => mettre l'heure de début à la bonne mn.
                    tableauA(nOIndex_tabHoraireA).débutPluieHeureMinute = 
                        tableauA(nOIndex_tabHoraireA).dateHeure.Hour * 100
                End If
            Else 'Donnée cip existe
                ' -) Si précipitation y avait une présence de pluie 
                If tableauA(nOIndex_tabHoraireA).précipitations > 0 Then
                    'Mais la minute n'avait pas été précisée
                    If tableauA(nOIndex_tabHoraireA).débutPluieHeureMinute = 
                        tableauA(nOIndex_tabHoraireA).dateHeure.Hour * 100 Then
                        ' A value equal to the row's hour with minute 0 is taken as "minute
                        ' unknown" and replaced the same way. Any other value is kept as the
                        ' recorded start.
                        tableauA(nOIndex_tabHoraireA).débutPluieHeureMinute = 
                            (tableauA(nOIndex_tabHoraireA).dateHeure.AddMinutes(-30).Hour) * 100 + 30
                    End If 'Minute de la pluie est connue, donc l'heure est celle qu'il faut garder
                Else
                    ' Without rain, any recorded start is replaced by the row's hour with minute
                    ' 0.
                    If tableauA(nOIndex_tabHoraireA).débutPluieHeureMinute <> 
                        tableauA(nOIndex_tabHoraireA).dateHeure.Hour * 100 Then
                        tableauA(nOIndex_tabHoraireA).débutPluieHeureMinute = 
                            tableauA(nOIndex_tabHoraireA).dateHeure.Hour * 100
                    End If
                End If
            End If
        Next nOIndex_tabHoraireA

    End Sub

    ''' <summary>
    ''' True when the table holds at least one row. An erased table makes UBound fail, which leaves
    ''' n at 0.
    ''' </summary>
    Public Function TableauAContientDonnées() As Boolean

        Dim n As Integer

        n = 0 : On Error Resume Next : n = UBound(tableauA) - LBound(tableauA) + 1 : On Error GoTo 0
        If n > 0 Then
            TableauAContientDonnées = True
        Else
            TableauAContientDonnées = False
        End If

    End Function

    ''' <summary>
    ''' Each hourly Transférer routine copies one field of every row in row order, so index 0 of the
    ''' result matches the first row of tableauA.
    ''' </summary>
    Public Sub TransférerCodeDonnéeDeTableauAVersTabHoraire(ByRef codeDonnée() As String)

        '1 mai 2006

        Dim nOIndex_tabHoraireA As Integer
        Dim pNoDonnéeHoraire As Integer
        Dim n As Integer

        n = 0 : On Error Resume Next : n = UBound(tableauA) - LBound(tableauA) + 1 : On Error GoTo 0

        ' ReDim without Preserve discards whatever the caller's array held.
        ReDim codeDonnée(n - 1)
        pNoDonnéeHoraire = LBound(codeDonnée)

        For nOIndex_tabHoraireA = 0 To n - 1
            codeDonnée(pNoDonnéeHoraire) = tableauA(nOIndex_tabHoraireA).codeDonnée
            pNoDonnéeHoraire += 1
        Next nOIndex_tabHoraireA

    End Sub

    ''' <summary>
    ''' One code per day: the code of the day's last row. A day that switches from "M" to "P" is
    ''' therefore labeled by its last hour. Requires a non-empty table.
    ''' </summary>
    Public Sub TransférerCodeDonnéeDeTableauAVersTabQuot(ByRef codeDonnée() As String)

        '1 mai 2006

        Dim ptabHoraireA As Integer
        Dim ptabQuot As Integer
        Dim n As Integer
        Dim datePremDonnée As Date 'date de la 1ère donnée de tableauA
        Dim dateDernDonnée As Date 'date de la dernière donnée de tableauA

        datePremDonnée = tableauA(LBound(tableauA)).dateHeure
        dateDernDonnée = tableauA(UBound(tableauA)).dateHeure
        ' Days from first to last row, plus one. Example: Jan 1 00:00 to Jan 3 23:00 gives 2 + 1 =
        ' 3 entries.
        n = DateDiff(DateInterval.Day, datePremDonnée, dateDernDonnée) + 1
        ReDim codeDonnée(n - 1)

        ptabHoraireA = LBound(tableauA)
        ptabQuot = LBound(codeDonnée)

        Do While ptabHoraireA <= UBound(tableauA)
            'La donnée quotidienne est celle de la dernière heure de la journée
            If tableauA(ptabHoraireA).dateHeure.Hour = 23 Or ptabHoraireA = UBound(tableauA) Then
                codeDonnée(ptabQuot) = tableauA(ptabHoraireA).codeDonnée
                ptabHoraireA += 1
                ptabQuot += 1
            Else
                ptabHoraireA += 1
            End If
        Loop

    End Sub

    Public Sub TransférerDateHeureDeTableauAVersTabHoraire(ByRef dateHeure() As Date)

        '1 mai 2006

        Dim nOIndex_tabHoraireA As Integer
        Dim pNoDonnéeHoraire As Integer
        Dim n As Integer

        n = 0 : On Error Resume Next : n = UBound(tableauA) - LBound(tableauA) + 1 : On Error GoTo 0

        ReDim dateHeure(n - 1)
        pNoDonnéeHoraire = LBound(dateHeure)

        For nOIndex_tabHoraireA = 0 To n - 1
            dateHeure(pNoDonnéeHoraire) = tableauA(nOIndex_tabHoraireA).dateHeure
            pNoDonnéeHoraire += 1
        Next nOIndex_tabHoraireA

    End Sub

    Public Sub TransférerFeuillageMouilléIndRelDeTableauAVersTabHoraire(ByRef feuillageMouilléIndRel() As Single)

        '1 mai 2006

        Dim nOIndex_tabHoraireA As Integer
        Dim pNoDonnéeHoraire As Integer
        Dim n As Integer

        n = 0 : On Error Resume Next : n = UBound(tableauA) - LBound(tableauA) + 1 : On Error GoTo 0

        ReDim feuillageMouilléIndRel(n - 1)
        pNoDonnéeHoraire = LBound(feuillageMouilléIndRel)

        For nOIndex_tabHoraireA = 0 To n - 1
            feuillageMouilléIndRel(pNoDonnéeHoraire) = tableauA(nOIndex_tabHoraireA).mouillureFeuillageIndiceRelatif
            pNoDonnéeHoraire += 1
        Next nOIndex_tabHoraireA

    End Sub

    Public Sub TransférerFeuillageMouilléNbMinDeTableauAVersTabHoraire(ByRef feuillageMouilléNbMin() As Integer)

        '1 mai 2006

        Dim nOIndex_tabHoraireA As Integer
        Dim pNoDonnéeHoraire As Integer
        Dim n As Integer

        n = 0 : On Error Resume Next : n = UBound(tableauA) - LBound(tableauA) + 1 : On Error GoTo 0

        ReDim feuillageMouilléNbMin(n - 1)
        pNoDonnéeHoraire = LBound(feuillageMouilléNbMin)

        For nOIndex_tabHoraireA = 0 To n - 1
            feuillageMouilléNbMin(pNoDonnéeHoraire) = 
                tableauA(nOIndex_tabHoraireA).mouillureFeuillageNbMinutes
            pNoDonnéeHoraire += 1
        Next nOIndex_tabHoraireA

    End Sub

    Public Sub TransférerHreMinDébutPluieDeTableauAVersTabHoraire(ByRef hreMinDébutPluie() As Short)

        '1 mai 2006

        Dim nOIndex_tabHoraireA As Integer
        Dim pNoDonnéeHoraire As Integer
        Dim n As Integer

        n = 0 : On Error Resume Next : n = UBound(tableauA) - LBound(tableauA) + 1 : On Error GoTo 0

        ' Rain starts in hhmm form (at most 2359) and -991 fit in Short.
        ReDim hreMinDébutPluie(n - 1)
        pNoDonnéeHoraire = LBound(hreMinDébutPluie)

        For nOIndex_tabHoraireA = 0 To n - 1
            hreMinDébutPluie(pNoDonnéeHoraire) = 
                tableauA(nOIndex_tabHoraireA).débutPluieHeureMinute
            pNoDonnéeHoraire += 1
        Next nOIndex_tabHoraireA

    End Sub

    Public Sub TransférerHumRelDeTableauAVersTabHoraire(ByRef humRel() As Single)

        '1 mai 2006

        Dim nOIndex_tabHoraireA As Integer
        Dim pNoDonnéeHoraire As Integer
        Dim n As Integer

        n = 0 : On Error Resume Next : n = UBound(tableauA) - LBound(tableauA) + 1 : On Error GoTo 0

        ReDim humRel(n - 1)
        pNoDonnéeHoraire = LBound(humRel)

        For nOIndex_tabHoraireA = 0 To n - 1
            humRel(pNoDonnéeHoraire) = tableauA(nOIndex_tabHoraireA).humiditéRelative
            pNoDonnéeHoraire += 1
        Next nOIndex_tabHoraireA

    End Sub

    Public Sub TransférerPrécipDeTableauAVersTabHoraire(ByRef précip() As Single)

        '1 mai 2006

        Dim nOIndex_tabHoraireA As Integer
        Dim pNoDonnéeHoraire As Integer
        Dim n As Integer

        n = 0 : On Error Resume Next : n = UBound(tableauA) - LBound(tableauA) + 1 : On Error GoTo 0

        ReDim précip(n - 1)
        pNoDonnéeHoraire = LBound(précip)

        For nOIndex_tabHoraireA = 0 To n - 1
            précip(pNoDonnéeHoraire) = tableauA(nOIndex_tabHoraireA).précipitations
            pNoDonnéeHoraire += 1
        Next nOIndex_tabHoraireA

    End Sub

    ''' <summary>
    ''' Daily solar radiation, one value per day, with days grouped as in
    ''' TransférerCodeDonnéeDeTableauAVersTabQuot. If a day has all hours present, its hourly sum is
    ''' converted by KiloÀMéga. If any hour is -991, the day is estimated from the date, location,
    ''' time zone, daily max and min temperature and summed precipitation. Requires a non-empty
    ''' table.
    ''' </summary>
    Public Sub TransférerRadSolaireDeTableauAVersTabQuot(ByVal noStation As Integer, 
                                                         ByRef radSolaire() As Single)

        '1 mai 2006

        Dim bmissingData As Boolean
        Dim datePremDonnée As Date 'date de la 1ère donnée de tableauA
        Dim dateDernDonnée As Date 'date de la dernière donnée de tableauA
        Dim latitude As Single 'latitude du site sélectionné par l'utilisateur
        Dim longitude As Single 'longitude du site sélectionné par l'utilisateur
        Dim v_T_max As Single 'Température max du jour
        Dim v_T_min As Single 'Température min du jour
        Dim v_Precip As Single 'Cumul des précipitations du jour
        Dim v_RadSol As Single
        Dim nOIndex_tabHoraireA As Integer
        Dim nOIndex_radSolaire As Integer
        Dim n As Integer
        Dim fuseauHoraire As Single

        Dim aRadSol As AAC_CalculsMétéo3.clsRadiationSolaire = 
                New AAC_CalculsMétéo3.clsRadiationSolaireClass()

        latitude = gTabStationsMétéoChoisies(noStation).latitude
        longitude = gTabStationsMétéoChoisies(noStation).longitude
        fuseauHoraire = gTabStationsMétéoChoisies(noStation).fuseauHoraire
        datePremDonnée = tableauA(LBound(tableauA)).dateHeure
        dateDernDonnée = tableauA(UBound(tableauA)).dateHeure
        ' Days from first to last row, plus one, as in TransférerCodeDonnéeDeTableauAVersTabQuot.
        n = DateDiff(DateInterval.Day, datePremDonnée, dateDernDonnée) + 1
        ReDim radSolaire(n - 1)
        nOIndex_tabHoraireA = LBound(tableauA)
        nOIndex_radSolaire = LBound(radSolaire)

        Do While nOIndex_tabHoraireA <= UBound(tableauA)
            ' The start values -99 and 99 are replaced by the first hour's temperatures whenever
            ' those lie between them.
            v_T_max = -99
            v_T_min = 99
            v_Precip = 0
            v_RadSol = 0
            bmissingData = False

            Do
                If tableauA(nOIndex_tabHoraireA).températureMaxAir > v_T_max Then _
                    v_T_max = tableauA(nOIndex_tabHoraireA).températureMaxAir
                ' A missing minimum or precipitation (-991) is left out of the day's values.
                If tableauA(nOIndex_tabHoraireA).températureMinAir < v_T_min And tableauA(nOIndex_tabHoraireA).températureMinAir <> -991 Then _
                    v_T_min = tableauA(nOIndex_tabHoraireA).températureMinAir
                If tableauA(nOIndex_tabHoraireA).précipitations <> -991 Then v_Precip += tableauA(nOIndex_tabHoraireA).précipitations
                ' One missing hour is enough to discard the measured sum for the whole day.
                If tableauA(nOIndex_tabHoraireA).radiationSolaire = -991 Then
                    bmissingData = True
                Else
                    v_RadSol += tableauA(nOIndex_tabHoraireA).radiationSolaire
                End If
                If tableauA(nOIndex_tabHoraireA).dateHeure.Hour = 23 Or nOIndex_tabHoraireA = UBound(tableauA) Then
                    Exit Do
                Else
                    nOIndex_tabHoraireA += 1
                End If
            Loop

            If bmissingData Then
                On Error GoTo ErreurRadSol
                ' After the inner loop the index sits on the day's last row, whose date gives the
                ' year and day of year.
                v_RadSol = aRadSol.RadiationSolaireEstiméeQuot(CShort(tableauA(nOIndex_tabHoraireA).dateHeure.Year), 
                                                               CShort(tableauA(nOIndex_tabHoraireA).dateHeure.DayOfYear), 
                                                               latitude, longitude, fuseauHoraire, v_T_max, v_T_min, 
                                                               v_Precip)
                On Error GoTo 0
                radSolaire(nOIndex_radSolaire) = v_RadSol
            Else
                ' Only the measured sum goes through KiloÀMéga. The estimate is stored as
                ' returned.
                radSolaire(nOIndex_radSolaire) = KiloÀMéga(v_RadSol)
            End If
            nOIndex_tabHoraireA += 1
            nOIndex_radSolaire += 1
        Loop
        aRadSol = Nothing
        Exit Sub


' Releases the radiation object, then raises the error again so the caller sees it.
ErreurRadSol:
        aRadSol = Nothing
        ' Only the error number is passed on.
        Err.Raise(Err.Number)

    End Sub

    Public Sub TransférerTempMaxAirDeTableauAVersTabHoraire(ByRef tempMaxAir() As Single)

        '1 mai 2006

        Dim nOIndex_tabHoraireA As Integer
        Dim pNoDonnéeHoraire As Integer
        Dim n As Integer

        n = 0 : On Error Resume Next : n = UBound(tableauA) - LBound(tableauA) + 1 : On Error GoTo 0

        ReDim tempMaxAir(n - 1)
        pNoDonnéeHoraire = LBound(tempMaxAir)

        For nOIndex_tabHoraireA = 0 To n - 1
            tempMaxAir(pNoDonnéeHoraire) = tableauA(nOIndex_tabHoraireA).températureMaxAir
            pNoDonnéeHoraire += 1
        Next nOIndex_tabHoraireA

    End Sub

    ''' <summary>
    ''' Daily maximum of the hourly maxima, with days grouped as in
    ''' TransférerCodeDonnéeDeTableauAVersTabQuot. Requires a non-empty table.
    ''' </summary>
    Public Sub TransférerTempMaxAirDeTableauAVersTabQuot(ByRef tempMaxAir() As Single)

        '1 mai 2006

        Dim nOIndex_tabHoraireA As Integer
        Dim nOIndex_tempMaxAir As Integer
        Dim n As Integer
        Dim datePremDonnée As Date 'date de la 1ère donnée de tableauA
        Dim dateDernDonnée As Date 'date de la dernière donnée de tableauA
        Dim v_TempMaxAir As Single 'Température max du jour

        datePremDonnée = tableauA(LBound(tableauA)).dateHeure
        dateDernDonnée = tableauA(UBound(tableauA)).dateHeure
        n = DateDiff(DateInterval.Day, datePremDonnée, dateDernDonnée) + 1
        ReDim tempMaxAir(n - 1)
        nOIndex_tabHoraireA = LBound(tableauA)
        nOIndex_tempMaxAir = LBound(tempMaxAir)

        Do While nOIndex_tabHoraireA <= UBound(tableauA)
            ' A day keeps -99 if none of its hourly values is above it.
            v_TempMaxAir = -99
            Do
                If tableauA(nOIndex_tabHoraireA).températureMaxAir > v_TempMaxAir Then _
                    v_TempMaxAir = tableauA(nOIndex_tabHoraireA).températureMaxAir
                If tableauA(nOIndex_tabHoraireA).dateHeure.Hour = 23 Or nOIndex_tabHoraireA = UBound(tableauA) Then
                    Exit Do
                Else
                    nOIndex_tabHoraireA += 1
                End If
            Loop
            tempMaxAir(nOIndex_tempMaxAir) = v_TempMaxAir
            nOIndex_tabHoraireA += 1
            nOIndex_tempMaxAir += 1
        Loop

    End Sub

    Public Sub TransférerTempMinAirDeTableauAVersTabHoraire(ByRef tempMinAir() As Single)

        '1 mai 2006

        Dim nOIndex_tabHoraireA As Integer
        Dim pNoDonnéeHoraire As Integer
        Dim n As Integer

        n = 0 : On Error Resume Next : n = UBound(tableauA) - LBound(tableauA) + 1 : On Error GoTo 0

        ReDim tempMinAir(n - 1)
        pNoDonnéeHoraire = LBound(tempMinAir)

        For nOIndex_tabHoraireA = 0 To n - 1
            tempMinAir(pNoDonnéeHoraire) = tableauA(nOIndex_tabHoraireA).températureMinAir
            pNoDonnéeHoraire += 1
        Next nOIndex_tabHoraireA

    End Sub

    ''' <summary>
    ''' Daily minimum of the hourly minima, with days grouped as in
    ''' TransférerCodeDonnéeDeTableauAVersTabQuot. Requires a non-empty table.
    ''' </summary>
    Public Sub TransférerTempMinAirDeTableauAVersTabQuot(ByRef tempMinAir() As Single)

        '1 mai 2006

        Dim nOIndex_tabHoraireA As Integer
        Dim nOIndex_tempMinAir As Integer
        Dim n As Integer
        Dim datePremDonnée As Date 'date de la 1ère donnée de tableauA
        Dim dateDernDonnée As Date 'date de la dernière donnée de tableauA
        Dim v_TempMinAir As Single 'Température min du jour

        datePremDonnée = tableauA(LBound(tableauA)).dateHeure
        dateDernDonnée = tableauA(UBound(tableauA)).dateHeure
        n = DateDiff(DateInterval.Day, datePremDonnée, dateDernDonnée) + 1
        ReDim tempMinAir(n - 1)
        nOIndex_tabHoraireA = LBound(tableauA)
        nOIndex_tempMinAir = LBound(tempMinAir)

        Do While nOIndex_tabHoraireA <= UBound(tableauA)
            ' A day keeps 99 if none of its hourly values is below it.
            v_TempMinAir = 99
            Do
                If tableauA(nOIndex_tabHoraireA).températureMinAir < v_TempMinAir Then _
                    v_TempMinAir = tableauA(nOIndex_tabHoraireA).températureMinAir
                If tableauA(nOIndex_tabHoraireA).dateHeure.Hour = 23 Or nOIndex_tabHoraireA = UBound(tableauA) Then
                    Exit Do
                Else
                    nOIndex_tabHoraireA += 1
                End If
            Loop
            tempMinAir(nOIndex_tempMinAir) = v_TempMinAir
            nOIndex_tabHoraireA += 1
            nOIndex_tempMinAir += 1
        Loop

    End Sub

    Public Sub TransférerTempMoyAirDeTableauAVersTabHoraire(ByRef tempMoyAir() As Single)

        '1 mai 2006

        Dim nOIndex_tabHoraireA As Integer
        Dim pNoDonnéeHoraire As Integer
        Dim n As Integer

        n = 0 : On Error Resume Next : n = UBound(tableauA) - LBound(tableauA) + 1 : On Error GoTo 0

        ReDim tempMoyAir(n - 1)
        pNoDonnéeHoraire = LBound(tempMoyAir)

        For nOIndex_tabHoraireA = 0 To n - 1
            tempMoyAir(pNoDonnéeHoraire) = tableauA(nOIndex_tabHoraireA).températureMoyAir
            pNoDonnéeHoraire += 1
        Next nOIndex_tabHoraireA

    End Sub

    Public Sub TransférerVitesseVentDeTableauAVersTabHoraire(ByRef vitesseVent() As Single)

        '1 mai 2006

        Dim nOIndex_tabHoraireA As Integer
        Dim pNoDonnéeHoraire As Integer
        Dim n As Integer

        n = 0 : On Error Resume Next : n = UBound(tableauA) - LBound(tableauA) + 1 : On Error GoTo 0

        ReDim vitesseVent(n - 1)
        pNoDonnéeHoraire = LBound(vitesseVent)

        For nOIndex_tabHoraireA = 0 To n - 1
            vitesseVent(pNoDonnéeHoraire) = tableauA(nOIndex_tabHoraireA).vitesseVent
            pNoDonnéeHoraire += 1
        Next nOIndex_tabHoraireA

    End Sub

End Module
