Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO

Module ModuleTableauA

''' <summary>
''' Shared table filled by RemplirTableauA and read by the Transférer routines. It is Nothing when
''' no source supplied a row.
''' </summary>
Public tableauA() As tabDonnéesA

''' <summary>
''' One row per hour of the merged table. codeDonnée gives the row's source: "M" for observed
''' records, "P" for forecast records and bridged hours, "N" for normals. -991 marks a value the
''' source lacks.
''' </summary>
Public Structure tabDonnéesA
    <VBFixedString(1)> Dim codeDonnée As String
    Dim dateHeure As Date
    Dim températureMaxAir As Single
    Dim températureMinAir As Single
    Dim températureMoyAir As Single
    Dim humiditéRelative As Single
    Dim précipitations As Single
    ''' <summary>
    ''' Rain start as hour times 100 plus minutes, e.g. 1330 for 13:30.
    ''' </summary>
    Dim débutPluieHeureMinute As Integer
    Dim radiationSolaire As Single
    Dim températureDuSol5cm As Single
    Dim températureDuSol10cm As Single
    Dim températureDuSol20cm As Single
    Dim vitesseVent As Single
    Dim mouillureFeuillageIndiceRelatif As Single
    Dim mouillureFeuillageNbMinutes As Integer
    Dim feuillageMouillé As Boolean
    ''' <summary>
    ''' Set only on forecast rows; holds the forecast humidity before rainy hours are forced to 100.
    ''' </summary>
    Dim humiditéRelativePrévSansPluie As Single
End Structure

Private Sub MettreFichierCipDansTableauA( _
            ByVal noStation As Integer, _
            ByVal dateDébut As Date, _
            ByVal heureDébut As Integer)
    
    Dim açaMarche As Boolean
    Dim dateHeureDébutAnnée As Date
    Dim dateHeureFinAnnée As Date
    Dim donnéesMétéoCipra As enrFichMétéoCipra
    Dim dateHeureDébutDansFichier As Date
    Dim entêteFichMétéoCipra As enrEntêteFichMétéoCipra
    Dim i As Integer
    Dim indiceTabListe As Integer
    Dim messageErr As String
    Dim numOct As Long
    Dim numFich As Integer
    Dim nomStation As String
    Dim pathNomFichierCip As String
    
    
    ' initialisations diverses
    entêteFichMétéoCipra = New enrEntêteFichMétéoCipra
    donnéesMétéoCipra = New enrFichMétéoCipra
    
    With gTabStationsMétéoChoisies(noStation)
        nomStation = .nomStation
        pathNomFichierCip = Path.Combine(gstrDossierAnnée, .nomFichMétéoCipra)
    End With
    
    ' Obtenir la date et l'heure de début et de fin de l'année courante
    DatesHeuresDébutEtFinAnnée(ANNÉE_COURANTE, _
                               dateHeureDébutAnnée, _
                               dateHeureFinAnnée)
    
    ' Clears the table so any early exit leaves it empty. This routine always starts a fresh
    ' table, so it must run before forecasts and normals are appended.
    tableauA = Nothing
    
    ' ouverture du fichier météo
    açaMarche = OuvrirFichierCipEnLecture(nomStation, pathNomFichierCip, ANNÉE_COURANTE, numFich)
    If Not açaMarche Then Exit Sub
    
    ' lecture de l'entête du fichier météo
    numOct = 1
    FileGet(numFich, entêteFichMétéoCipra, numOct)
    
    ' positionnement en début de données du fichier météo
        açaMarche = False
        Select Case True
            ' The zero date means no date given and -1 means no hour given; the four combinations
            ' choose where reading starts.
            Case dateDébut = #12:00:00 AM# And heureDébut = -1 'tout le fichier doit être extrait
                numOct = 2
                Seek(numFich, numOct)
                If EOF(numFich) Then
                    ' fichier vide
                    açaMarche = False
                Else
                    ' lecture des données
                    FileGet(numFich, donnéesMétéoCipra, numOct)
                    açaMarche = True
                End If
                
            ' Scans from the first data record to the first one at hour heureDébut. The fill loop
            ' below starts at that record and reads on from it.
            Case dateDébut = #12:00:00 AM# And heureDébut <> -1 'tout le fichier doit être extrait mais seulement pour la même heure de chaque jour
                numOct = 2
                Seek(numFich, numOct)
                Do While Not EOF(numFich)
                    FileGet(numFich, donnéesMétéoCipra, numOct)
                    If donnéesMétéoCipra.dateHeure.Hour = heureDébut Then
                        açaMarche = True
                        Exit Do
                    End If
                    numOct = numOct + 1
                Loop
                If Not açaMarche Then
                    messageErr = pathNomFichierCip & " " & _
                                 ResolveResString(NOM_STATION_PARENTHÈSES_Msg1(gintLangue), "|1", nomStation) & vbNewLine & _
                                 ResolveResString(ORGANISMBAS_MettreFichCipOuPrvDansTableauA_Msg1(gintLangue), "|1", CStr(heureDébut))
                    ÉcrireTexteDansFichierLog(messageErr)
                    ÉcrireSéparateurMsgDansFichierLog()
                End If
                
            Case dateDébut <> #12:00:00 AM# And heureDébut <> -1 'juste une heure spécifique du jour spécifié doit être extrait
                dateHeureDébutDansFichier = dateDébut.AddHours(heureDébut)
                ' Records are read by number: the header is record 1 and each later record holds
                ' one hour counted from the header's dateHeureDébut, so an hour's record is the
                ' hours elapsed plus 2. For example, a header starting at 00:00 on January 1 and a
                ' request for 06:00 on January 2 give 30 hours, so record 32. A result below 2
                ' means the requested hour precedes the file.
                numOct = DateDiff("h", entêteFichMétéoCipra.dateHeureDébut, dateHeureDébutDansFichier) + 2
                If numOct < 2 Then
                    açaMarche = False
                Else
                    Seek(numFich, numOct)
                    If EOF(numFich) Then
                        ' fichier vide
                        açaMarche = False
                    Else
                        ' lecture des données
                        FileGet(numFich, donnéesMétéoCipra, numOct)
                        açaMarche = True
                    End If
                End If
                If Not açaMarche Then
                    messageErr = pathNomFichierCip & " " & _
                                 ResolveResString(NOM_STATION_PARENTHÈSES_Msg1(gintLangue), "|1", nomStation) & vbNewLine & _
                                 ResolveResString(ORGANISMBAS_MettreFichCipOuPrvDansTableauA_Msg2(gintLangue), "|1", LaDateJourMoisAuLong(dateHeureDébutDansFichier), "|2", CStr(heureDébut))
                    ÉcrireTexteDansFichierLog(messageErr)
                    ÉcrireSéparateurMsgDansFichierLog()
                End If
                
            ' Tries the day's hours from 00:00 on and starts at the first one the file covers; a
            ' file starting at 05:00 that day begins at 05:00. Reaching the end of the file stops
            ' the search.
            Case dateDébut <> #12:00:00 AM# And heureDébut = -1 'tous les heures du jour spécifié doivent être extraites
                i = 0
                Do
                    dateHeureDébutDansFichier = dateDébut.AddHours(i)
                    numOct = DateDiff("h", entêteFichMétéoCipra.dateHeureDébut, dateHeureDébutDansFichier) + 2
                    If numOct < 2 Then
                        açaMarche = False
                    Else
                        ' atteindre la date/heure début dans le fichier météo
                        Seek(numFich, numOct)
                        If EOF(numFich) Then
                            ' fichier vide
                            açaMarche = False
                            Exit Do
                        Else
                            ' lecture des données
                            FileGet(numFich, donnéesMétéoCipra, numOct)
                            açaMarche = True
                            Exit Do
                        End If
                    End If
                    i = i + 1
                    If i > 23 Then Exit Do
                Loop
                If Not açaMarche Then
                    messageErr = pathNomFichierCip & " " & _
                                 ResolveResString(NOM_STATION_PARENTHÈSES_Msg1(gintLangue), "|1", nomStation) & vbNewLine & _
                                 ResolveResString(ORGANISMBAS_MettreFichCipOuPrvDansTableauA_Msg3(gintLangue), "|1", LaDateJourMoisAuLong(dateHeureDébutDansFichier))
                    ÉcrireTexteDansFichierLog(messageErr)
                    ÉcrireSéparateurMsgDansFichierLog()
                End If
        End Select
    
    If Not açaMarche Then
        Call FermerFichierCip(numFich)
        Exit Sub
    End If
    
    ' remplissage du tableau A
    ReDim tableauA(9000)
    indiceTabListe = -1
    ' The loop re-reads the start record found above, so that record becomes the first row.
    Seek(numFich, numOct)
    Do While Not EOF(numFich)
        FileGet(numFich, donnéesMétéoCipra, numOct)
        ' Reading stops at the first record after the year's last hour.
        If donnéesMétéoCipra.dateHeure > dateHeureFinAnnée Then Exit Do
        indiceTabListe = indiceTabListe + 1
        With tableauA(indiceTabListe)
            .codeDonnée = "M"
            .dateHeure = donnéesMétéoCipra.dateHeure
            .températureMaxAir = donnéesMétéoCipra.températureMaxAir
            .températureMinAir = donnéesMétéoCipra.températureMinAir
            .températureMoyAir = donnéesMétéoCipra.températureMoyAir
            .humiditéRelative = donnéesMétéoCipra.humiditéRelative
            .précipitations = donnéesMétéoCipra.précipitations
            .débutPluieHeureMinute = donnéesMétéoCipra.débutPluieHeureMinute
            .radiationSolaire = donnéesMétéoCipra.radiationSolaire
            .températureDuSol5cm = donnéesMétéoCipra.températureDuSol5cm
            .températureDuSol10cm = donnéesMétéoCipra.températureDuSol10cm
            .températureDuSol20cm = donnéesMétéoCipra.températureDuSol20cm
            .vitesseVent = donnéesMétéoCipra.vitesseVent
            .mouillureFeuillageIndiceRelatif = donnéesMétéoCipra.mouillureFeuillageIndiceRelatif
            .mouillureFeuillageNbMinutes = donnéesMétéoCipra.mouillureFeuillageNbMinAuDessusSeuil
        End With
        numOct = numOct + 1
    Loop
    
    
    ' fermeture du fichier météo
    Call FermerFichierCip(numFich)
    
    ' réajuster la taille du tableau A
    If indiceTabListe = -1 Then
        tableauA = Nothing
    Else
        ReDim Preserve tableauA(indiceTabListe)
    End If
    

End Sub

Private Sub MettreFichierPrvDansTableauA( _
            ByVal noStation As Integer, _
            ByVal dateDébut As Date, _
            ByVal heureDébut As Integer)
    
    Dim açaMarche As Boolean
    Dim dateHeureDébutAnnée As Date
    Dim dateHeureFinAnnée As Date
    Dim dateHeureFinDonnéesCipDansTableauA As Date
    Dim dateHeureDébutDansFichier As Date
    Dim entêteFichPrv As enrEntêteFichPrévMétéoCipra
    Dim donnéesPrvMétéo As enrFichPrévMétéoCipra
    Dim finTabA As Integer
    Dim i As Integer
    Dim iDébutCorrespondanceFichierEtTabA As Integer
    Dim iFinCorrespondanceFichierEtTabA As Integer
    Dim indiceTabDonnéesA As Integer
    Dim indiceTabPrévTemp As Integer
    Dim j As Integer
    Dim messageErr As String
    Dim minEntreDernièreDonnéeCipEtPremièrePrévuVal As Integer
    Dim numOct As Long
    Dim numFich As Integer
    Dim nomStation As String
    Dim pathNomFichierPrv As String
    
    
    ' initialisations diverses
    entêteFichPrv = New enrEntêteFichPrévMétéoCipra
    donnéesPrvMétéo = New enrFichPrévMétéoCipra
    indiceTabDonnéesA = -1
    
    With gTabStationsMétéoChoisies(noStation)
        nomStation = .nomStation
        ' si la station ne contient pas de fichier Prv ...
        If .nomFichPrévMétéoCipra = "" Then Exit Sub
        pathNomFichierPrv = Path.Combine(gstrDossierAnnée, .nomFichPrévMétéoCipra)
    End With
    
    
    ' Obtenir la date et l'heure de début et de fin de l'année courante
    DatesHeuresDébutEtFinAnnée(ANNÉE_COURANTE, dateHeureDébutAnnée, dateHeureFinAnnée)
        
    ' déterminer si tableau A contient des données (provenant du fichier Cip)
    If TableauAContientDonnées() Then
        ' First hour not covered by observed data.
        dateHeureFinDonnéesCipDansTableauA = tableauA(UBound(tableauA)).dateHeure.AddHours(1)
        ' When the observed rows already reach past year end, forecasts have nothing to add.
        If dateHeureFinDonnéesCipDansTableauA > dateHeureFinAnnée Then Exit Sub
    End If
    
    ' ouverture du fichier prévision
    açaMarche = OuvrirFichierPrvEnLecture(nomStation, pathNomFichierPrv, ANNÉE_COURANTE, numFich)
    If Not açaMarche Then Exit Sub
    
    ' lecture de l'entête du fichier prévision
    numOct = 1
    FileGet(numFich, entêteFichPrv, numOct)
    
    ' initialiser à faux si tout s'est bien passé la lecture dans le fichier Prv
    açaMarche = False
    
    ' positionnement en début de données dans le fichier prévision
    If Not TableauAContientDonnées() Then
        'Pas de données dans tableauA
        Select Case True
            Case dateDébut = #12:00:00 AM# And heureDébut = -1 'tout le fichier doit être extrait
                numOct = 2
                Seek(numFich, numOct)
                If EOF(numFich) Then
                    ' fichier vide
                    açaMarche = False
                Else
                    ' lecture des données
                    FileGet(numFich, donnéesPrvMétéo, numOct)
                    açaMarche = True
                End If
                
            Case dateDébut = #12:00:00 AM# And heureDébut <> -1 'tout le fichier doit être extrait mais seulement pour la même heure de chaque jour
                numOct = 2
                Seek(numFich, numOct)
                Do While Not EOF(numFich)
                    FileGet(numFich, donnéesPrvMétéo, numOct)
                    If donnéesPrvMétéo.dateHeure.Hour = heureDébut Then
                        açaMarche = True
                        Exit Do
                    End If
                    numOct = numOct + 1
                Loop
                If Not açaMarche Then
                    messageErr = pathNomFichierPrv & " " & _
                                 ResolveResString(NOM_STATION_PARENTHÈSES_Msg1(gintLangue), "|1", nomStation) & vbNewLine & _
                                 ResolveResString(ORGANISMBAS_MettreFichCipOuPrvDansTableauA_Msg1(gintLangue), "|1", CStr(heureDébut))
                    ÉcrireTexteDansFichierLog(messageErr)
                    ÉcrireSéparateurMsgDansFichierLog()
                End If
                
            Case dateDébut <> #12:00:00 AM# And heureDébut <> -1 'juste une heure spécifique du jour spécifié doit être extrait
                dateHeureDébutDansFichier = dateDébut.AddHours(heureDébut)
                numOct = DateDiff("h", entêteFichPrv.dateHeureDébut, dateHeureDébutDansFichier) + 2
                If numOct < 2 Then
                    açaMarche = False
                Else
                    Seek(numFich, numOct)
                    If EOF(numFich) Then
                        ' fichier vide
                        açaMarche = False
                    Else
                        ' lecture des données
                        FileGet(numFich, donnéesPrvMétéo, numOct)
                        açaMarche = True
                    End If
                End If
                If Not açaMarche Then
                    messageErr = pathNomFichierPrv & " " & _
                                 ResolveResString(NOM_STATION_PARENTHÈSES_Msg1(gintLangue), "|1", nomStation) & vbNewLine & _
                                 ResolveResString(ORGANISMBAS_MettreFichCipOuPrvDansTableauA_Msg2(gintLangue), "|1", LaDateJourMoisAuLong(dateHeureDébutDansFichier), "|2", CStr(heureDébut))
                    ÉcrireTexteDansFichierLog(messageErr)
                    ÉcrireSéparateurMsgDansFichierLog()
                End If
                
            Case dateDébut <> #12:00:00 AM# And heureDébut = -1 'tous les heures du jour spécifié doivent être extraites
                j = 0
                Do
                    dateHeureDébutDansFichier = dateDébut.AddHours(j)
                    numOct = DateDiff("h", entêteFichPrv.dateHeureDébut, dateHeureDébutDansFichier) + 2
                    If numOct < 2 Then
                        açaMarche = False
                    Else
                        ' atteindre la date/heure début dans le fichier météo
                        Seek(numFich, numOct)
                        If EOF(numFich) Then
                            ' fichier vide
                            açaMarche = False
                            Exit Do
                        Else
                            ' lecture des données
                            FileGet(numFich, donnéesPrvMétéo, numOct)
                            açaMarche = True
                            Exit Do
                        End If
                    End If
                    j = j + 1
                    If j > 23 Then Exit Do
                Loop
                If Not açaMarche Then
                    messageErr = pathNomFichierPrv & " " & _
                                 ResolveResString(NOM_STATION_PARENTHÈSES_Msg1(gintLangue), "|1", nomStation) & vbNewLine & _
                                 ResolveResString(ORGANISMBAS_MettreFichCipOuPrvDansTableauA_Msg3(gintLangue), "|1", LaDateJourMoisAuLong(dateHeureDébutDansFichier))
                    ÉcrireTexteDansFichierLog(messageErr)
                    ÉcrireSéparateurMsgDansFichierLog()
                End If
        End Select
    Else
        'tableauA contient des données
        iDébutCorrespondanceFichierEtTabA = 2
        ' Record number the first hour after the observed rows would have in the forecast file, by
        ' the same hours-plus-2 rule. It is below 2 when the forecast file starts after that hour.
        iFinCorrespondanceFichierEtTabA = DateDiff("h", entêteFichPrv.dateHeureDébut, dateHeureFinDonnéesCipDansTableauA) + 2
        ' Record number of the forecast file's last hour. A file running from 00:00 on June 10 to
        ' 23:00 on June 14 spans 119 hours, giving 121.
        i = DateDiff("h", entêteFichPrv.dateHeureDébut, entêteFichPrv.dateHeureFin) + 2
        
        Select Case True
            ' The forecast file already covers the first missing hour, so reading resumes at that
            ' very record. With the file above and observed data ending at 05:00 on June 11, the
            ' first missing hour is 06:00, 30 hours in, so reading starts at record 32 and no
            ' observed hour is repeated.
            Case iDébutCorrespondanceFichierEtTabA <= iFinCorrespondanceFichierEtTabA And iFinCorrespondanceFichierEtTabA <= i
                numOct = iFinCorrespondanceFichierEtTabA
                açaMarche = True
            ' The forecast file starts after the first missing hour, leaving a hole between the
            ' last observed row and the first forecast record (record 2).
            Case iFinCorrespondanceFichierEtTabA < iDébutCorrespondanceFichierEtTabA
                'interpoler les prévisions...

                numOct = iDébutCorrespondanceFichierEtTabA
                ' Width of the hole in hours: 2 minus the record number of the first missing hour.
                ' Observed data ending at 21:00 on June 9 makes 22:00 the first missing hour, 2
                ' hours before a file starting at 00:00 on June 10. Its record number is 0, so the
                ' hole is 2 hours (22:00 and 23:00).
                minEntreDernièreDonnéeCipEtPremièrePrévuVal = iDébutCorrespondanceFichierEtTabA - iFinCorrespondanceFichierEtTabA
                
                ' Only holes of up to 3 hours are bridged. A wider hole is logged, no forecast is
                ' appended and the table keeps just its observed rows.
                If minEntreDernièreDonnéeCipEtPremièrePrévuVal <= 3 Then

                    açaMarche = True
                
                    'lecture
                    Seek(numFich, numOct)
                    ' With no data record in the forecast file nothing is filled, açaMarche stays
                    ' True and the reading loop below appends no row.
                    If Not EOF(numFich) Then
                        ' lecture des données
                        FileGet(numFich, donnéesPrvMétéo, numOct)
           
                        'obtenir l'indice final dans le tableau A à remplir
                        indiceTabDonnéesA = UBound(tableauA)
                        
                        'redim preserve le tableau A pour "recueillir" les "minEntreDernièreDonnéeCipEtPremièrePrévuVal" heures
                        ReDim Preserve tableauA(UBound(tableauA) + minEntreDernièreDonnéeCipEtPremièrePrévuVal)
    
                        'interpoler les prévisions dans le tableau A (le tableau A a déjà pour index inférieur une donnée provenant de Cip
                        For indiceTabPrévTemp = minEntreDernièreDonnéeCipEtPremièrePrévuVal To 1 Step -1
                            'le tableau A
                            indiceTabDonnéesA = indiceTabDonnéesA + 1
                            ' Bridged hours are marked as forecast, so the humidity pass at the
                            ' end of this routine treats them too.
                            tableauA(indiceTabDonnéesA).codeDonnée = "P"
                            ' Each filled hour follows the previous row by one hour, so the
                            ' bridged rows continue the hourly sequence up to the first forecast
                            ' hour.
                            tableauA(indiceTabDonnéesA).dateHeure = tableauA(indiceTabDonnéesA - 1).dateHeure.AddHours(1)
                            Dim val As Double
                            Dim xVal As Integer
                            Dim xVal1 As Integer
                            Dim xVal2 As Integer
                            Dim yVal1 As Single
                            Dim yVal2 As Single
                            xVal1 = 0
                            xVal = xVal1 + 1
                            ' x is 0 at the previous row and 1 at the row being filled. It is
                            ' indiceTabPrévTemp + 1 at the first forecast record, which is that
                            ' many hours away because indiceTabPrévTemp counts the hours still to
                            ' fill. For a 3-hour hole the far end is at 4, then 3, then 2. Each
                            ' hour is interpolated from the row just filled, not from the last
                            ' observed row.
                            xVal2 = xVal1 + indiceTabPrévTemp + 1
                            
                            yVal1 = tableauA(indiceTabDonnéesA - 1).températureMaxAir
                            yVal2 = donnéesPrvMétéo.températureMaxAir
                            InterpolationLinéaire(xVal1, _
                                    yVal1, _
                                    xVal2, _
                                    yVal2, _
                                    xVal, _
                                    val)
                            ' Format rounds to three decimals, and the string is converted back to
                            ' Single on assignment; 12.34567 becomes 12.346.
                            tableauA(indiceTabDonnéesA).températureMaxAir = Format(val, "0.000")
                            
                            yVal1 = tableauA(indiceTabDonnéesA - 1).températureMinAir
                            yVal2 = donnéesPrvMétéo.températureMinAir
                            InterpolationLinéaire(xVal1, _
                                    yVal1, _
                                    xVal2, _
                                    yVal2, _
                                    xVal, _
                                    val)
                            tableauA(indiceTabDonnéesA).températureMinAir = Format(val, "0.000")
                            
                            yVal1 = tableauA(indiceTabDonnéesA - 1).températureMoyAir
                            yVal2 = donnéesPrvMétéo.températureMoyAir
                            InterpolationLinéaire(xVal1, _
                                    yVal1, _
                                    xVal2, _
                                    yVal2, _
                                    xVal, _
                                    val)
                            tableauA(indiceTabDonnéesA).températureMoyAir = Format(val, "0.000")
                            
                            yVal1 = tableauA(indiceTabDonnéesA - 1).humiditéRelative
                            yVal2 = donnéesPrvMétéo.humiditéRelative
                            InterpolationLinéaire(xVal1, _
                                    yVal1, _
                                    xVal2, _
                                    yVal2, _
                                    xVal, _
                                    val)
                            tableauA(indiceTabDonnéesA).humiditéRelative = Format(val, "0.000")
                            
                            yVal1 = tableauA(indiceTabDonnéesA - 1).précipitations
                            yVal2 = donnéesPrvMétéo.précipitations
                            InterpolationLinéaire(xVal1, _
                                    yVal1, _
                                    xVal2, _
                                    yVal2, _
                                    xVal, _
                                    val)
                            tableauA(indiceTabDonnéesA).précipitations = Format(val, "0.000")
                            
                            ' Forecasts supply no rain start, radiation, soil temperatures or leaf
                            ' wetness, so these get -991.
                            tableauA(indiceTabDonnéesA).débutPluieHeureMinute = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
                            tableauA(indiceTabDonnéesA).radiationSolaire = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
                            
                            tableauA(indiceTabDonnéesA).températureDuSol5cm = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
                            tableauA(indiceTabDonnéesA).températureDuSol10cm = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
                            tableauA(indiceTabDonnéesA).températureDuSol20cm = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
                            
                            yVal1 = tableauA(indiceTabDonnéesA - 1).vitesseVent
                            yVal2 = donnéesPrvMétéo.vitesseVent
                            ' Wind is interpolated only when both ends are present; otherwise the
                            ' filled hour also gets -991.
                            If yVal1 <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT And yVal2 <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                                InterpolationLinéaire(xVal1, _
                                        yVal1, _
                                        xVal2, _
                                        yVal2, _
                                        xVal, _
                                        val)
                            Else
                                val = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
                            End If
                            tableauA(indiceTabDonnéesA).vitesseVent = Format(val, "0.000")
                            
                            tableauA(indiceTabDonnéesA).mouillureFeuillageIndiceRelatif = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
                            tableauA(indiceTabDonnéesA).mouillureFeuillageNbMinutes = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
                        Next indiceTabPrévTemp
                
                    End If
                    
                Else
                    açaMarche = False
                    messageErr = ResolveResString(ORGANISMBAS_MettreFichPrvDansTableauA_Msg1(gintLangue), "|1", pathNomFichierPrv)
                    ÉcrireTexteDansFichierLog(messageErr)
                    ÉcrireSéparateurMsgDansFichierLog()
                End If
                
            ' Reached when the forecast file ends before the first missing hour; this is logged
            ' and nothing is appended.
            Case Else
                açaMarche = False
                messageErr = ResolveResString(ORGANISMBAS_MettreFichPrvDansTableauA_Msg2(gintLangue), "|1", pathNomFichierPrv)
                ÉcrireTexteDansFichierLog(messageErr)
                ÉcrireSéparateurMsgDansFichierLog()
        End Select
    End If
        
    If Not açaMarche Then
        ' fermeture du fichier prévision
        Call FermerFichierPrv(numFich)
        Exit Sub
    End If
    
    ' préparation du tableau A avec remplissage de l'index "final"
    finTabA = -1
    'si tableau A est vide, On Error Resume Next laisse finTabA à -1
    On Error Resume Next
        ' UBound raises when tableauA is Nothing, which leaves finTabA at -1, so the first
        ' appended row lands at index 0.
        finTabA = UBound(tableauA)
    On Error GoTo 0
    ' Grows to 9001 slots while keeping existing rows. The existing rows plus the appended
    ' forecast hours must fit in them; the array is trimmed after reading.
    ReDim Preserve tableauA(9000)
    
    ' remplissage du tableau A
    Seek(numFich, numOct)
    Do While Not EOF(numFich)
        FileGet(numFich, donnéesPrvMétéo, numOct)
        ' Forecast hours after the year's last hour are dropped.
        If donnéesPrvMétéo.dateHeure > dateHeureFinAnnée Then Exit Do
        finTabA = finTabA + 1
        With tableauA(finTabA)
            .codeDonnée = "P"
            .dateHeure = donnéesPrvMétéo.dateHeure
            .températureMaxAir = donnéesPrvMétéo.températureMaxAir
            .températureMinAir = donnéesPrvMétéo.températureMinAir
            .températureMoyAir = donnéesPrvMétéo.températureMoyAir
            .humiditéRelative = donnéesPrvMétéo.humiditéRelative
            .précipitations = donnéesPrvMétéo.précipitations
            .débutPluieHeureMinute = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
            .radiationSolaire = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
            .températureDuSol5cm = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
            .températureDuSol10cm = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
            .températureDuSol20cm = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
            .vitesseVent = donnéesPrvMétéo.vitesseVent
            .mouillureFeuillageIndiceRelatif = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
            .mouillureFeuillageNbMinutes = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
        End With
        numOct = numOct + 1
    Loop
    
    
    ' fermeture du fichier prévision
    Call FermerFichierPrv(numFich)
    
    ' réajuster la taille du tableau A
    If finTabA = -1 Then
        tableauA = Nothing
    Else
        ReDim Preserve tableauA(finTabA)
    End If
    
    ' Forecast rows, bridged ones included, sit at the end of the table. Walking backwards and
    ' stopping at the first row not coded "P" therefore touches only them. This runs before
    ' normals are appended, so normal rows never get this treatment.
    If TableauAContientDonnées() Then
        For finTabA = UBound(tableauA) To LBound(tableauA) Step -1
            If tableauA(finTabA).codeDonnée = "P" Then
                'Valeur originale de l'humidité relative
                tableauA(finTabA).humiditéRelativePrévSansPluie = tableauA(finTabA).humiditéRelative
                ' The forecast humidity is first kept in humiditéRelativePrévSansPluie. Any
                ' forecast hour with precipitation of 1 or more is then set to 100.
                If tableauA(finTabA).précipitations >= 1 Then
                    tableauA(finTabA).humiditéRelative = 100
                End If
            Else
                Exit For
            End If
        Next finTabA
    End If
    
End Sub

Private Sub MettreNormalesDansTableauA( _
            ByVal noStation As Integer, _
            ByVal dateDébut As Date, _
            ByVal heureDébut As Integer)
    
    Dim açaMarche As Boolean
    Dim dateHeureDébutNormales As Date
    Dim dateHeureFinNormales As Date
    Dim dateHeureNormaleCourante As Date
    Dim i As Integer
    
    ' Normales
    Dim cnBdNormales As dao.Database
    Dim indexFinTabA As Integer
    Dim indexNormaleDébut As Integer
    Dim indexTabNormales As Integer
    Dim noSiteNormaleLePlusProche As Integer
    Dim nomFichNormales As String
    Dim latitude As Single
    Dim longitude As Single
    Dim nbEnrNormaleÀRemplir As Integer
    Dim tempMaxAirNormales() As Single
    Dim tempMinAirNormales() As Single
    Dim tempMoyAirNormales() As Single
    
    Dim humRelNormales() As Single
    Dim humRelSansPluieNormales() As Single
    Dim précipNormales() As Single
        
    
    ' Initialisations diverses
    humRelNormales = Nothing
    humRelSansPluieNormales = Nothing
    tempMaxAirNormales = Nothing
    tempMinAirNormales = Nothing
    tempMoyAirNormales = Nothing
    précipNormales = Nothing
    
    With gTabStationsMétéoChoisies(noStation)
        nomFichNormales = .nomFichNormales
        ' Without a normals file name no normal row is appended.
        If nomFichNormales = "" Then Exit Sub
        latitude = .latitude
        longitude = .longitude
    End With
    
    ' ouverture de la BD normales
    açaMarche = OuvrirBdNormalesEnLectureSeulement(cnBdNormales, nomFichNormales)
    If Not açaMarche Then Exit Sub
    
    'lire la date de l'année courante puis lire les enregistrements de la table Normales de cet année
    'trouver le #Site du site normale le plus proche pour la lecture des données dans la table Normales
    açaMarche = TrouverNoSiteLePlusProcheDansBdNormales(cnBdNormales, latitude, longitude, noSiteNormaleLePlusProche)
    ' Without a nearest normals site the database is closed and nothing is appended.
    If Not açaMarche Then
        Call FermerBdNormales(cnBdNormales)
        Exit Sub
    End If
    
    'Déterminer la date/heure limite d'utilisation des données Normales
    'Déterminer la date/heure début des données Normales
    dateHeureFinNormales = New Date(ANNÉE_COURANTE, 12, 31, 23, 0, 0)
    If TableauAContientDonnées() Then
    
        ' Normals start at the hour after the last row already in the table.
        dateHeureDébutNormales = tableauA(UBound(tableauA)).dateHeure.AddHours(1)
        If dateHeureDébutNormales > dateHeureFinNormales Then
            Call FermerBdNormales(cnBdNormales)
            Exit Sub
        End If
        
    Else
        
        ' With an empty table, the start follows the same date/hour convention as the file
        ' readers. With a date but no hour, it is midnight of that day.
        Select Case True
            Case dateDébut = #12:00:00 AM# And heureDébut = -1
                dateHeureDébutNormales = New Date(ANNÉE_COURANTE, 1, 1, 0, 0, 0)
            Case dateDébut = #12:00:00 AM# And heureDébut <> -1
                dateHeureDébutNormales = New Date(ANNÉE_COURANTE, 1, 1, heureDébut, 0, 0)
            Case dateDébut <> #12:00:00 AM# And heureDébut <> -1
                dateHeureDébutNormales = dateDébut.AddHours(heureDébut)
            Case dateDébut <> #12:00:00 AM# And heureDébut = -1
                dateHeureDébutNormales = dateDébut.AddHours(0)
        End Select
    
    End If
    
    'lire la table Normales
    açaMarche = LireNormalesHoraires(cnBdNormales, _
                                     noSiteNormaleLePlusProche, _
                                     dateHeureDébutNormales, _
                                     dateHeureFinNormales, _
                                     tempMaxAirNormales, _
                                     tempMinAirNormales, _
                                     tempMoyAirNormales, _
                                     humRelNormales, _
                                     précipNormales)
    If Not açaMarche Then
        Call FermerBdNormales(cnBdNormales)
        Exit Sub
    End If
    
    'fermer la table Normales
    Call FermerBdNormales(cnBdNormales)
    
    'préparation du tableau A avec remplissage de l'index "final"
    If TableauAContientDonnées() Then
        indexFinTabA = UBound(tableauA) + 1
    Else
        indexFinTabA = 0 'no emplacement de tableau A
    End If
    ' One row per value returned by LireNormalesHoraires.
    nbEnrNormaleÀRemplir = UBound(tempMaxAirNormales) - LBound(tempMaxAirNormales) + 1
    
    ' Last index after growing. A table ending at index 4999 with 100 normal hours gives rows 5000
    ' to 5099.
    indexTabNormales = indexFinTabA + nbEnrNormaleÀRemplir - 1
    ReDim Preserve tableauA(indexTabNormales)
    
    'déterminer l'index de départ à lire à partir du tableau
    'des normales avec la dateHeure du no d'emplacement courante de
    'du tableau A
    indexNormaleDébut = LBound(tempMaxAirNormales)
    
    dateHeureNormaleCourante = dateHeureDébutNormales
    
    
    ' remplissage du tableau A par les données Normales
    For i = indexFinTabA To indexTabNormales
        
        ' données Normales
        tableauA(i).codeDonnée = "N"
        ' Row hours are computed from dateHeureDébutNormales, not read. The normal arrays must
        ' therefore be hourly and start at that hour.
        tableauA(i).dateHeure = dateHeureNormaleCourante
        tableauA(i).températureMaxAir = tempMaxAirNormales(indexNormaleDébut)
        tableauA(i).températureMinAir = tempMinAirNormales(indexNormaleDébut)
        tableauA(i).températureMoyAir = tempMoyAirNormales(indexNormaleDébut)
        tableauA(i).humiditéRelative = humRelNormales(indexNormaleDébut)
        tableauA(i).précipitations = précipNormales(indexNormaleDébut)
        
        ' données Normales sans information
        tableauA(i).débutPluieHeureMinute = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
        tableauA(i).radiationSolaire = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
        tableauA(i).températureDuSol5cm = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
        tableauA(i).températureDuSol10cm = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
        tableauA(i).températureDuSol20cm = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
        tableauA(i).vitesseVent = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
        tableauA(i).mouillureFeuillageIndiceRelatif = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
        tableauA(i).mouillureFeuillageNbMinutes = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
        
        indexNormaleDébut = indexNormaleDébut + 1
        dateHeureNormaleCourante = dateHeureNormaleCourante.AddHours(1)
    Next i
    
    
End Sub

''' <summary>
''' Gives every row a rain start, so no row keeps -991 here.
''' </summary>
Public Sub RemplacerHreMinDébutPluieManquantDansTableauA()
    
    Dim i As Integer
    Dim nbLigneTableauA As Integer = 0
    
    On Error Resume Next
    nbLigneTableauA = UBound(tableauA) - LBound(tableauA) + 1
    On Error GoTo 0
    ' UBound raises on an empty table, leaving the count at 0.
    If nbLigneTableauA = 0 Then Exit Sub
    
    For i = LBound(tableauA) To UBound(tableauA)
        If tableauA(i).débutPluieHeureMinute = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
            If tableauA(i).précipitations > 0 Then
                ' A rainy hour with no known start is taken to start at half past the previous
                ' hour. The row for 14:00 gets 1330, and the row for 00:00 gets 2330.
                tableauA(i).débutPluieHeureMinute = (tableauA(i).dateHeure.AddMinutes(-30).Hour * 100) + 30
            Else
                tableauA(i).débutPluieHeureMinute = tableauA(i).dateHeure.Hour * 100
            End If
        ElseIf tableauA(i).précipitations > 0 Then
            ' A rain start at the very top of the row's hour is moved back to half past the
            ' previous hour, so only the last 30 minutes count.
            If tableauA(i).débutPluieHeureMinute = tableauA(i).dateHeure.Hour * 100 Then
                'ajuster la valeur de l'hre/min précédente à 00 et n'utiliser
                'que les 30 dernières minutes de cette heure
                tableauA(i).débutPluieHeureMinute = ((tableauA(i).dateHeure.AddMinutes(-30).Hour * 100) + 30)
            End If
        Else
            'pas de précip.Réajuter le début de pluie
            If tableauA(i).débutPluieHeureMinute <> tableauA(i).dateHeure.Hour * 100 Then
                ' Dry hours always get the top of their own hour, e.g. 1400.
                tableauA(i).débutPluieHeureMinute = tableauA(i).dateHeure.Hour * 100
            End If
        End If
    Next i

End Sub

Public Sub RemplirTableauA( _
            ByVal blnMétéo As Boolean, _
            ByVal blnPrévMétéo As Boolean, _
            ByVal blnNormales As Boolean, _
            ByVal noStation As Integer, _
            ByVal dateDébut As Date, _
            ByVal heureDébut As Integer)
    
    ' Order matters. Forecasts are appended after the last observed hour and normals after the
    ' last row present, so each source only fills hours the earlier ones left empty.
    tableauA = Nothing
    
    If blnMétéo Then Call MettreFichierCipDansTableauA(noStation, dateDébut, heureDébut)
    If blnPrévMétéo Then Call MettreFichierPrvDansTableauA(noStation, dateDébut, heureDébut)
    If blnNormales Then Call MettreNormalesDansTableauA(noStation, dateDébut, heureDébut)
    
End Sub

Public Function TableauAContientDonnées() As Boolean
'-------
' BUT : Déterminer si le tableau A contient des données.
' INTRANTS : rien.
' EXTRANTS : TRUE s'il y a des données; FALSE sinon.
'-------

Dim tailleTableauA As Integer = 0

    ' La fonction UBound renvoie le "plus grand indice utilisé dans la dimension spécifiée
    ' d'un tableau " si le tableau utilise au moins un indice. Dans le cas contraire c-à-d
    ' qu'il aucune dimension, on déclenche une erreur. On prévoit par défaut qu'il n'y
    ' a aucune donnée dans le tableau.
    On Error Resume Next
    tailleTableauA = UBound(tableauA) - LBound(tableauA) + 1
    On Error GoTo 0
    
    If tailleTableauA > 0 Then
        TableauAContientDonnées = True
    Else
        TableauAContientDonnées = False
    End If
    
End Function

Public Sub TransférerCodeDonnéeDeTableauAVersTabHoraire(ByRef codeDonnée() As String)

Dim i As Integer
Dim j As Integer
Dim tailleTableauA As Integer = 0

    ' La fonction UBound renvoie le "plus grand indice utilisé dans la dimension spécifiée
    ' d'un tableau " si le tableau utilise au moins un indice. Dans le cas contraire c-à-d
    ' qu'il aucune dimension, on déclenche une erreur. On prévoit par défaut qu'il n'y
    ' a aucune donnée dans le tableau.
    On Error Resume Next
    tailleTableauA = UBound(tableauA) - LBound(tableauA) + 1
    On Error GoTo 0

    ' A size of n gives indices 0 to n-1.
    ReDim codeDonnée(tailleTableauA - 1)
    j = LBound(codeDonnée)
    For i = LBound(tableauA) To UBound(tableauA)
        codeDonnée(j) = tableauA(i).codeDonnée
        j = j + 1
    Next i
        
End Sub

Public Sub TransférerCodeDonnéeDeTableauAVersTabQuot(ByRef codeDonnée() As String)
'////////////////////////////////////////////////////////////////////////////////////////////
' BUT : Transférer les codes des données du "tableauA" au "codeDonnée".
' INTRANTS : tableauA().dateHeure, tableauA().codeDonnée
' EXTRANTS : codeDonnée
' NOTES : Pour chaque journée de données Quot, le codeDonnée retenu est le dernier de la
'         journée donc le codeDonnée à 23:00.
'////////////////////////////////////////////////////////////////////////////////////////////

Dim i As Integer
Dim indexTabQuot As Integer
Dim dateDébutTABA  As Date
Dim dateFinTABA As Date
Dim tailleTABQUOT As Integer

    ' The table must contain data, since its first and last rows are read directly.
    dateDébutTABA = tableauA(LBound(tableauA)).dateHeure
    dateFinTABA = tableauA(UBound(tableauA)).dateHeure
    
    ' One slot per calendar day touched, counted by date boundaries: 05:00 on January 1 to 02:00
    ' on January 3 gives 2, hence 3 days.
    tailleTABQUOT = DateDiff("d", dateDébutTABA, dateFinTABA) + 1
    ReDim codeDonnée(tailleTABQUOT - 1)
    
    'On charge seulement les derniers codes données de la journée (@hre = 23)
    i = LBound(tableauA)
    indexTabQuot = LBound(codeDonnée)
    Do Until (i > UBound(tableauA))
        ' A day ends at its 23:00 row or at the table's last row, so the first and last days may
        ' be partial. The rows must be consecutive hours for days and slots to line up.
        Do Until (tableauA(i).dateHeure.Hour = 23 Or i = UBound(tableauA))
            i += 1
        Loop
        ' The code kept for a day is the one on its last row. A day that switches from observed to
        ' forecast at 15:00 is reported as "P".
        codeDonnée(indexTabQuot) = tableauA(i).codeDonnée
        indexTabQuot += 1
        i += 1
    Loop
    
End Sub

Public Sub TransférerDateDeTableauAVersTabQuot(ByRef laDate() As Date)
'////////////////////////////////////////////////////////////////////////////////////////////
' BUT : Transférer la date de chaque journée du "tableauA" au "laDate".
' INTRANTS : tableauA().dateHeure
' EXTRANTS : laDate
'////////////////////////////////////////////////////////////////////////////////////////////

Dim i As Integer
Dim indexTabQuot As Integer
Dim dateDébutTABA As Date
Dim dateFinTABA As Date
Dim tailleTABQUOT As Integer

    dateDébutTABA = tableauA(LBound(tableauA)).dateHeure
    dateFinTABA = tableauA(UBound(tableauA)).dateHeure

    tailleTABQUOT = DateDiff("d", dateDébutTABA, dateFinTABA) + 1
    ReDim laDate(tailleTABQUOT - 1)

    i = LBound(tableauA)
    indexTabQuot = LBound(laDate)
    Do Until (i > UBound(tableauA))
        ' Same day-closing rule as the other daily transfers: the 23:00 row or the table's last row.
        Do Until (tableauA(i).dateHeure.Hour = 23 Or i = UBound(tableauA))
            i += 1
        Loop
        laDate(indexTabQuot) = tableauA(i).dateHeure.Date
        indexTabQuot += 1
        i += 1
    Loop

End Sub

Public Sub TransférerDateHeureDeTableauAVersTabHoraire(ByRef dateHeure() As Date)

Dim i As Integer
Dim j As Integer
Dim tailleTableauA As Integer = 0

    ' La fonction UBound renvoie le "plus grand indice utilisé dans la dimension spécifiée
    ' d'un tableau " si le tableau utilise au moins un indice. Dans le cas contraire c-à-d
    ' qu'il aucune dimension, on déclenche une erreur. On prévoit par défaut qu'il n'y
    ' a aucune donnée dans le tableau.
    On Error Resume Next
    tailleTableauA = UBound(tableauA) - LBound(tableauA) + 1
    On Error GoTo 0

    ReDim dateHeure(tailleTableauA - 1)
    j = LBound(dateHeure)
    For i = LBound(tableauA) To UBound(tableauA)
        dateHeure(j) = tableauA(i).dateHeure
        j += 1
    Next i

End Sub

Public Sub TransférerFeuillageMouilléIndRelDeTableauAVersTabHoraire( _
            ByRef feuillageMouilléIndRel() As Single)
'-------
' BUT : Transférer l'indictateur relatif de feuillage mouillé du "tableauA" au "feuillageMouilléIndRel".
' INTRANTS : tableauA().mouillureFeuillageIndiceRelatif.
' EXTRANTS : feuillageMouilléIndRel.
'
'-------

Dim i As Integer
Dim j As Integer
Dim tailleTableauA As Integer = 0

    ' La fonction UBound renvoie le "plus grand indice utilisé dans la dimension spécifiée
    ' d'un tableau " si le tableau utilise au moins un indice. Dans le cas contraire c-à-d
    ' qu'il aucune dimension, on déclenche une erreur. On prévoit par défaut qu'il n'y
    ' a aucune donnée dans le tableau.
    On Error Resume Next
    tailleTableauA = UBound(tableauA) - LBound(tableauA) + 1
    On Error GoTo 0
    
    ReDim feuillageMouilléIndRel(tailleTableauA - 1)
    j = LBound(feuillageMouilléIndRel)
    For i = LBound(tableauA) To UBound(tableauA)
            feuillageMouilléIndRel(j) = tableauA(i).mouillureFeuillageIndiceRelatif
        j = j + 1
    Next i

End Sub

Public Sub TransférerFeuillageMouilléNbMinDeTableauAVersTabHoraire( _
            ByRef feuillageMouilléNbMin() As Integer)
'-------
' BUT : Transférer le nombre de minutes de feuillage mouillé du "tableauA" au "feuillageMouilléNbMin".
' INTRANTS : tableauA().mouillureFeuillageNbMinutes.
' EXTRANTS : feuillageMouilléNbMin.
'
'-------

Dim i As Integer
Dim j As Integer
Dim tailleTableauA As Integer = 0

    ' La fonction UBound renvoie le "plus grand indice utilisé dans la dimension spécifiée
    ' d'un tableau " si le tableau utilise au moins un indice. Dans le cas contraire c-à-d
    ' qu'il aucune dimension, on déclenche une erreur. On prévoit par défaut qu'il n'y
    ' a aucune donnée dans le tableau.
    On Error Resume Next
    tailleTableauA = UBound(tableauA) - LBound(tableauA) + 1
    On Error GoTo 0
    
    ReDim feuillageMouilléNbMin(tailleTableauA - 1)
    j = LBound(feuillageMouilléNbMin)
    For i = LBound(tableauA) To UBound(tableauA)
            feuillageMouilléNbMin(j) = tableauA(i).mouillureFeuillageNbMinutes
        j = j + 1
    Next i

End Sub

Public Sub TransférerHreMinDébutPluieDeTableauAVersTabHoraire( _
            ByRef hreMinDébutPluie() As Short)
'////////////////////////////////////////////////////////////////////////////////////////////////////
' BUT : Transférer le début/fin de la pluie du tableauA au hreMinDébutPluie
' INTRANTS : tableauA().débutPluieHeureMinute
' EXTRANTS : hreMinDébutPluie
'////////////////////////////////////////////////////////////////////////////////////////////////////
Dim i As Integer
Dim j As Integer
Dim tailleTableauA As Integer = 0

    ' La fonction UBound renvoie le "plus grand indice utilisé dans la dimension spécifiée
    ' d'un tableau " si le tableau utilise au moins un indice. Dans le cas contraire c-à-d
    ' qu'il aucune dimension, on déclenche une erreur. On prévoit par défaut qu'il n'y
    ' a aucune donnée dans le tableau.
    On Error Resume Next
    tailleTableauA = UBound(tableauA) - LBound(tableauA) + 1
    On Error GoTo 0
    
    ReDim hreMinDébutPluie(tailleTableauA - 1)
    j = LBound(hreMinDébutPluie)
    For i = LBound(tableauA) To UBound(tableauA)
        hreMinDébutPluie(j) = tableauA(i).débutPluieHeureMinute
        j = j + 1
    Next i
    
End Sub

Public Sub TransférerHumRelDeTableauAVersTabHoraire(ByRef humRel() As Single)
'////////////////////////////////////////////////////////////////////////////////////////////
' BUT : Transférer l'humidité relative du tableauA  au humRel
' INTRANTS : tableauA().humiditéRelative
' EXTRANTS : humRel
'////////////////////////////////////////////////////////////////////////////////////////////

Dim i As Integer
Dim j As Integer
Dim tailleTableauA As Integer = 0

    ' La fonction UBound renvoie le "plus grand indice utilisé dans la dimension spécifiée
    ' d'un tableau " si le tableau utilise au moins un indice. Dans le cas contraire c-à-d
    ' qu'il aucune dimension, on déclenche une erreur. On prévoit par défaut qu'il n'y
    ' a aucune donnée dans le tableau.
    On Error Resume Next
    tailleTableauA = UBound(tableauA) - LBound(tableauA) + 1
    On Error GoTo 0
    
    ReDim humRel(tailleTableauA - 1)
    j = LBound(humRel)
    For i = LBound(tableauA) To UBound(tableauA)
        humRel(j) = tableauA(i).humiditéRelative
        j = j + 1
    Next i

End Sub

Public Sub TransférerPrécipDeTableauAVersTabHoraire(ByRef précip() As Single)
'////////////////////////////////////////////////////////////////////////////////////////////
' BUT : Transférer les précipitations du tableauA  au précip
' INTRANTS : tableauA().précipitations
' EXTRANTS : précip
'////////////////////////////////////////////////////////////////////////////////////////////
Dim i As Integer
Dim j As Integer
Dim tailleTableauA As Integer = 0

    ' La fonction UBound renvoie le "plus grand indice utilisé dans la dimension spécifiée
    ' d'un tableau " si le tableau utilise au moins un indice. Dans le cas contraire c-à-d
    ' qu'il aucune dimension, on déclenche une erreur. On prévoit par défaut qu'il n'y
    ' a aucune donnée dans le tableau.
    On Error Resume Next
    tailleTableauA = UBound(tableauA) - LBound(tableauA) + 1
    On Error GoTo 0
    
    ReDim précip(tailleTableauA - 1)
    
    j = LBound(précip)
    For i = LBound(tableauA) To UBound(tableauA)
        précip(j) = tableauA(i).précipitations
        j += 1
    Next i

End Sub

Public Sub TransférerRadSolaireDeTableauAVersTabQuot(ByVal noStation As Integer, ByRef radSolaire() As Single)
'////////////////////////////////////////////////////////////////////////////////////////////
' BUT : Transférer la radiation solaire du tableauA au radSolaire
' INTRANTS : tableauA().radiationSolaire
' EXTRANTS : radSolaire
'////////////////////////////////////////////////////////////////////////////////////////////

Dim joursAvecDonnéesIncomplètes As Boolean
Dim dateDébutTABA As Date
Dim dateFinTABA As Date
Dim fuseauHoraire As Single
Dim latitude As Single
Dim longitude As Single
Dim tempMaxAirDuJour As Single
Dim tempMinAirDuJour As Single
Dim précipDuJour As Single
Dim i As Integer
Dim j As Integer
Dim oRadiationSolaire As AAC_CalculsMétéo3.clsRadiationSolaire
Dim radSolaire1Jour As Single

    oRadiationSolaire = New AAC_CalculsMétéo3.clsRadiationSolaire
    
    With gTabStationsMétéoChoisies(noStation)
        latitude = .latitude
        longitude = .longitude
        fuseauHoraire = .fuseauHoraire
    End With

    ' The table must contain data, since its first and last rows are read directly.
    dateDébutTABA = tableauA(LBound(tableauA)).dateHeure
    dateFinTABA = tableauA(UBound(tableauA)).dateHeure
    
    ' The upper bound is the day difference, so there is one slot per calendar day, as in the
    ' other daily transfers.
    ReDim radSolaire(DateDiff("d", dateDébutTABA, dateFinTABA))
    
    i = LBound(tableauA)
    j = LBound(radSolaire)
    
    'Traitement du contenu de tableauA jour par jour
    Do While i <= UBound(tableauA)
        
        'Déterminer les températures max et min et la précip du jour
        tempMaxAirDuJour = -99
        tempMinAirDuJour = 99
        précipDuJour = 0
        radSolaire1Jour = 0
        joursAvecDonnéesIncomplètes = False
        Do
            'Obtenir la temp max du jour
            If tableauA(i).températureMaxAir > tempMaxAirDuJour Then
                tempMaxAirDuJour = tableauA(i).températureMaxAir
            End If
            
            'Obtenir la temp min du jour
            If tableauA(i).températureMinAir < tempMinAirDuJour Then
                tempMinAirDuJour = tableauA(i).températureMinAir
            End If
            
            'Obtenir les précipitations du jour
            précipDuJour += tableauA(i).précipitations
    
            ' A single hour without measured radiation marks the whole day for estimation; the
            ' measured hours of that day are then not used.
            If tableauA(i).radiationSolaire = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                joursAvecDonnéesIncomplètes = True
            Else
                radSolaire1Jour += tableauA(i).radiationSolaire
            End If
            
            'Est-ce la fin de la journée???
            If tableauA(i).dateHeure.Hour = 23 Or i = UBound(tableauA) Then Exit Do
            i += 1
        Loop
        
        'est-ce que la radiation solaire de la journée doit être calculée?
        If joursAvecDonnéesIncomplètes Then
            'Calculer la radiation solaire estimée de la journée
            On Error GoTo Erreur


            ' i is on the day's last row here, so its date gives the year and day of year.
            radSolaire1Jour = oRadiationSolaire.RadiationSolaireEstiméeQuot(tableauA(i).dateHeure.Year, _
                                                            tableauA(i).dateHeure.DayOfYear, _
                                                            latitude, _
                                                            longitude, _
                                                            fuseauHoraire, _
                                                            tempMaxAirDuJour, _
                                                            tempMinAirDuJour, _
                                                            précipDuJour)
            On Error GoTo 0

            radSolaire(j) = radSolaire1Jour
                        
        Else
            ' With every hour measured, the daily value is the hourly sum passed through
            ' KiloÀMéga.
            radSolaire(j) = ModuleConversion.KiloÀMéga(radSolaire1Jour)

        End If
        
        i += 1
        j += 1
        
    Loop
    
    oRadiationSolaire = Nothing
    Exit Sub

Erreur:

    oRadiationSolaire = Nothing
    ' Releases the estimator before raising the same error number to the caller.
    Err.Raise(Err.Number)

End Sub

Public Sub TransférerTempMaxAirDeTableauAVersTabHoraire(ByRef tempMaxAir() As Single)
'////////////////////////////////////////////////////////////////////////////////////////////
' BUT : Transférer la température max de l'air du tableauA  au tempMaxAir
' INTRANTS : tableauA().températureMaxAir
' EXTRANTS : tempMaxAir
'////////////////////////////////////////////////////////////////////////////////////////////

Dim i As Integer
Dim j As Integer
Dim tailleTableauA As Integer = 0

    ' La fonction UBound renvoie le "plus grand indice utilisé dans la dimension spécifiée
    ' d'un tableau " si le tableau utilise au moins un indice. Dans le cas contraire c-à-d
    ' qu'il aucune dimension, on déclenche une erreur. On prévoit par défaut qu'il n'y
    ' a aucune donnée dans le tableau.
    On Error Resume Next
    tailleTableauA = UBound(tableauA) - LBound(tableauA) + 1
    On Error GoTo 0
    
    ReDim tempMaxAir(tailleTableauA - 1)
    j = LBound(tempMaxAir)
    For i = LBound(tableauA) To UBound(tableauA)
        tempMaxAir(j) = tableauA(i).températureMaxAir
        j += 1
    Next i

End Sub

Public Sub TransférerTempMaxAirDeTableauAVersTabQuot(ByRef tempMaxAir() As Single)
'////////////////////////////////////////////////////////////////////////////////////////////
' BUT : Transférer la température max de l'air du tableauA  au tempMaxAir
' INTRANTS : tableauA().températureMaxAir
' EXTRANTS : tempMaxAir
'////////////////////////////////////////////////////////////////////////////////////////////

Dim i As Integer
Dim tempMaxAirDuJour As Single
Dim j As Integer
Dim dateDébutTABA As Date
Dim dateFinTABA As Date
Dim tailleTabQuot As Integer

    dateDébutTABA = tableauA(LBound(tableauA)).dateHeure
    dateFinTABA = tableauA(UBound(tableauA)).dateHeure
    
    tailleTABQuot = DateDiff("d", dateDébutTABA, dateFinTABA) + 1
    
    ReDim tempMaxAir(tailleTABQuot - 1)
    
    i = LBound(tableauA)
    j = LBound(tempMaxAir)
    
    'Identifier la temp max de chaque jour et la conserver
    'dans tempMaxAir()
    Do While i <= UBound(tableauA)
        tempMaxAirDuJour = -99 'no de station qui a une valeur <= à -50, donc valeur invraisemblable juste au cas....
        Do
            If tableauA(i).températureMaxAir > tempMaxAirDuJour Then
                tempMaxAirDuJour = tableauA(i).températureMaxAir
            End If
            ' Same day-closing rule as the other daily transfers: the 23:00 row or the table's
            ' last row.
            If tableauA(i).dateHeure.Hour = 23 Or i = UBound(tableauA) Then Exit Do
            i += 1
        Loop
        tempMaxAir(j) = tempMaxAirDuJour
        i += 1
        j += 1
    Loop

End Sub

Public Sub TransférerTempMinAirDeTableauAVersTabHoraire(ByRef tempMinAir() As Single)
'////////////////////////////////////////////////////////////////////////////////////////////
' BUT : Transférer la température min de l'air du tableauA  au tempMinAir
' INTRANTS : tableauA().températureMinAir
' EXTRANTS : tempMinAir
'////////////////////////////////////////////////////////////////////////////////////////////

Dim i As Integer
Dim j As Integer
Dim tailleTableauA As Integer = 0

    ' La fonction UBound renvoie le "plus grand indice utilisé dans la dimension spécifiée
    ' d'un tableau " si le tableau utilise au moins un indice. Dans le cas contraire c-à-d
    ' qu'il aucune dimension, on déclenche une erreur. On prévoit par défaut qu'il n'y
    ' a aucune donnée dans le tableau.
    On Error Resume Next
    tailleTableauA = UBound(tableauA) - LBound(tableauA) + 1
    On Error GoTo 0
    
    ReDim tempMinAir(tailleTableauA - 1)
    j = LBound(tempMinAir)
    For i = LBound(tableauA) To UBound(tableauA)
        tempMinAir(j) = tableauA(i).températureMinAir
        j += 1
    Next i

End Sub

Public Sub TransférerTempMinAirDeTableauAVersTabQuot(ByRef tempMinAir() As Single)
'////////////////////////////////////////////////////////////////////////////////////////////
' BUT : Transférer la température min de l'air du tableauA  au tempMinAir
' INTRANTS : tableauA().températureMinAir
' EXTRANTS : tempMinAir
'////////////////////////////////////////////////////////////////////////////////////////////

Dim i As Integer
Dim tempMinAirDuJour As Single
Dim j As Integer
Dim dateDébutTABA As Date
Dim dateFinTABA As Date
Dim tailleTabQuot As Integer

    dateDébutTABA = tableauA(LBound(tableauA)).dateHeure
    dateFinTABA = tableauA(UBound(tableauA)).dateHeure
    
    tailleTABQuot = DateDiff("d", dateDébutTABA, dateFinTABA) + 1
    
    ReDim tempMinAir(tailleTABQuot - 1)
    
    i = LBound(tableauA)
    j = LBound(tempMinAir)
    
    'Identifier la temp min de chaque jour et la conserver
    'dans tempMinAir()
    Do While i <= UBound(tableauA)
        tempMinAirDuJour = 99 'no de station qui a une valeur >= à 50, donc valeur invraisemblable juste au cas...
        Do
            If tableauA(i).températureMinAir < tempMinAirDuJour Then
                tempMinAirDuJour = tableauA(i).températureMinAir
            End If
            If tableauA(i).dateHeure.Hour = 23 Or i = UBound(tableauA) Then Exit Do
            i += 1
        Loop
        tempMinAir(j) = tempMinAirDuJour
        i += 1
        j += 1
    Loop
    
End Sub

Public Sub TransférerTempMoyAirDeTableauAVersTabHoraire(ByRef tempMoyAir() As Single)
'////////////////////////////////////////////////////////////////////////////////////////////
' BUT : Transférer la température moy de l'air du tableauA  au tempMoyAir
' INTRANTS : tableauA().températureMoyAir
' EXTRANTS : tempMoyAir
'////////////////////////////////////////////////////////////////////////////////////////////

Dim i As Integer
Dim j As Integer
Dim tailleTableauA As Integer = 0

    ' La fonction UBound renvoie le "plus grand indice utilisé dans la dimension spécifiée
    ' d'un tableau " si le tableau utilise au moins un indice. Dans le cas contraire c-à-d
    ' qu'il aucune dimension, on déclenche une erreur. On prévoit par défaut qu'il n'y
    ' a aucune donnée dans le tableau.
    On Error Resume Next
    tailleTableauA = UBound(tableauA) - LBound(tableauA) + 1
    On Error GoTo 0
    
    ReDim tempMoyAir(tailleTableauA - 1)
    j = LBound(tempMoyAir)
    For i = LBound(tableauA) To UBound(tableauA)
        tempMoyAir(j) = tableauA(i).températureMoyAir
        j += 1
    Next i
    
End Sub

Public Sub TransférerVitesseVentDeTableauAVersTabHoraire(ByRef vitesseVent() As Single)
'////////////////////////////////////////////////////////////////////////////////////////////
' BUT : Transférer la vitesse du vent du tableauA  au vitesseVent
' INTRANTS : tableauA().vitesseVent
' EXTRANTS : vitesseVent
'////////////////////////////////////////////////////////////////////////////////////////////


Dim i As Integer
Dim j As Integer
Dim tailleTableauA As Integer = 0

    ' La fonction UBound renvoie le "plus grand indice utilisé dans la dimension spécifiée
    ' d'un tableau " si le tableau utilise au moins un indice. Dans le cas contraire c-à-d
    ' qu'il aucune dimension, on déclenche une erreur. On prévoit par défaut qu'il n'y
    ' a aucune donnée dans le tableau.
    On Error Resume Next
    tailleTableauA = UBound(tableauA) - LBound(tableauA) + 1
    On Error GoTo 0
    
    ReDim vitesseVent(tailleTableauA - 1)
    j = LBound(vitesseVent)
    For i = LBound(tableauA) To UBound(tableauA)
        vitesseVent(j) = tableauA(i).vitesseVent
        j += 1
    Next i
    
End Sub

End Module
