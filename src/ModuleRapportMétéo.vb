' Produces a plain-text weather report for the current year, one section per selected weather
' station. MainRapportMétéo drives the run. It copies the global column choices into module flags
' and builds the deduplicated station list with InitTabStationsPourRapMétéo, then opens the report
' file. For each station it calls RapportMétéo, which loads that station's Cipra weather file into
' mTableauRapportMétéo, computes cumulative precipitation and degree-days, and prints headers and
' rows through the two writer routines. The column flags must be set before any header or row is
' written, because both writers test the same flags in the same order to keep columns aligned.
' Problems are written to the log file rather than raised.
Imports dao
Imports CipraPommierAutomatique.ModuleGénéral
Imports CipraPommierAutomatique.ModuleBdCipra
Imports CipraPommierAutomatique.ModuleTraduction
Imports CipraPommierAutomatique.ModuleFichierLog
Imports CipraPommierAutomatique.ModuleFichierCip

Module ModuleRapportMétéo

    ''' <summary>
    ''' Sentinel stored in précipCum and in the degree-day totals to mean "no value", so the writers
    ''' print a blank cell or omit the number. It is compared with &lt;&gt; against Single values,
    ''' and -9009 is exactly representable as a Single.
    ''' </summary>
    Private Const mCODE_VALEUR_NULLE As Integer = -9009

    ''' <summary>
    ''' File number taken from FreeFile in OuvrirRapportMétéo; every PrintLine in this module writes
    ''' to it until FermerRapportMétéo closes it.
    ''' </summary>
    Private mNoFichRapMétéo As Integer

    ''' <summary>
    ''' One row per hourly record read from a station's Cipra weather file; précipCum is the only
    ''' field computed here rather than copied from the file.
    ''' </summary>
    Private Structure typeRapportMétéo
        Dim dateHeure As Date
        Dim tempMin As Single
        Dim tempMax As Single
        Dim tempMoy As Single
        Dim humRel As Single
        Dim précip As Single
        ''' <summary>
        ''' Running total since the cumulation start, or mCODE_VALEUR_NULLE for rows before it;
        ''' stays 0 when cumulative precipitation was not requested.
        ''' </summary>
        Dim précipCum As Single
    End Structure

    ''' <summary>
    ''' Rebuilt and then erased for each station by RapportMétéo, so it holds only the station
    ''' currently being written.
    ''' </summary>
    Private mTableauRapportMétéo() As typeRapportMétéo

    ''' <summary>
    ''' Copied from gblnDonnéeMétéo1 to gblnDonnéeMétéo6 in MainRapportMétéo; each true flag adds
    ''' one 8-character column to both the headers and the data rows.
    ''' </summary>
    Private mblnTempMin As Boolean
    Private mblnTempMax As Boolean
    Private mblnTempMoy As Boolean
    Private mblnHumRel As Boolean
    Private mblnPrécip As Boolean
    Private mblnPrécipCum As Boolean
    ''' <summary>
    ''' Degree-day choices for bases 5 and 10; they add summary lines under the rows, not columns.
    ''' </summary>
    Private mblnDjCumBase5 As Boolean
    Private mblnDjCumBase10 As Boolean
    ''' <summary>
    ''' Cached results of the three Choisi functions, set once per run before any station is
    ''' processed.
    ''' </summary>
    Private mblnChoisiDonnéesÀCumuler As Boolean
    Private mblnChoisiDonnéesPrécipÀCumuler As Boolean
    Private mblnChoisiDonnéesDJÀCumuler As Boolean

    ''' <summary>
    ''' Both are set to March 1 at midnight of ANNÉE_COURANTE and are matched by exact equality
    ''' against record timestamps.
    ''' </summary>
    Private mDateHeureDébutCumulPrécip As Date
    Private mDateHeureDébutCumulDJ As Date

    ''' <summary>
    ''' Stations to report, deduplicated by station name and filled by InitTabStationsPourRapMétéo;
    ''' Nothing when no station qualified.
    ''' </summary>
    Private mTabStationsPourRapMétéo() As stationMétéo

    ''' <summary>
    ''' True when at least one kind of cumulation was requested; RapportMétéo uses it to decide
    ''' whether to load records back to the cumulation start.
    ''' </summary>
    Private Function ChoisiDonnéesÀCumuler() As Boolean

        If ChoisiDonnéesPrécipÀCumuler() Or ChoisiDonnéesDJÀCumuler() Then
            ChoisiDonnéesÀCumuler = True
        Else
            ChoisiDonnéesÀCumuler = False
        End If

    End Function

    Private Function ChoisiDonnéesDJÀCumuler() As Boolean

        If mblnDjCumBase5 Or mblnDjCumBase10 Then
            ChoisiDonnéesDJÀCumuler = True
        Else
            ChoisiDonnéesDJÀCumuler = False
        End If

    End Function

    Private Function ChoisiDonnéesPrécipÀCumuler() As Boolean

        If mblnPrécipCum Then
            ChoisiDonnéesPrécipÀCumuler = True
        Else
            ChoisiDonnéesPrécipÀCumuler = False
        End If

    End Function

    ''' <summary>
    ''' Writes six header lines over fixed-width columns: 4 for day of year, 6 for day and month, 6
    ''' for hour, then 8 for each selected weather column, each separated by one space. These widths
    ''' must match ÉcrireLigneDonnéesMétéo exactly. The title, station name and dash lines are
    ''' indented past the date block so they sit only over the weather columns.
    ''' </summary>
    Private Sub ÉcrireEntêtesColonnes(ByRef nomStation As String)

        Dim noPosInitial As Integer
        Dim noPosInitialMétéo As Integer

        Dim ligne1 As String = AlignerTexteÀDroite(RAP_NoJour_a(gintLangue), 4)
        Dim ligne2 As String = AlignerTexteÀDroite(RAP_NoJour_b(gintLangue), 4)
        Dim ligne3 As String = Space(4)
        ligne1 = ligne1 & " " & AlignerTexteÀDroite(RAP_JrMs(gintLangue), 6)
        ligne2 = ligne2 & " " & Space(6)
        ligne3 = ligne3 & " " & Space(6)
        ligne1 = ligne1 & " " & AlignerTexteÀDroite(RAP_Heure_a(gintLangue), 6)
        ligne2 = ligne2 & " " & AlignerTexteÀDroite(RAP_Heure_b(gintLangue), 6)
        ligne3 = ligne3 & " " & Space(6)

        noPosInitial = 1
        ' Length of the date and time block, measured before any weather column is appended; it
        ' becomes the indentation of the title lines.
        Dim noPosFinal As Integer = Len(ligne1)
        Dim noPosFinalMétéo As Integer
        Dim longueur As Integer = noPosFinal - noPosInitial + 1

        If mblnTempMin Then
            ligne1 = ligne1 & " " & AlignerTexteÀDroite(RAP_M_TempMin_a(gintLangue), 8)
            ligne2 = ligne2 & " " & AlignerTexteÀDroite(RAP_M_TempMin_b(gintLangue), 8)
            ligne3 = ligne3 & " " & AlignerTexteÀDroite(RAP_M_Celsius, 8)
        End If

        If mblnTempMax Then
            ligne1 = ligne1 & " " & AlignerTexteÀDroite(RAP_M_TempMax_a(gintLangue), 8)
            ligne2 = ligne2 & " " & AlignerTexteÀDroite(RAP_M_TempMax_b(gintLangue), 8)
            ligne3 = ligne3 & " " & AlignerTexteÀDroite(RAP_M_Celsius, 8)
        End If

        If mblnTempMoy Then
            ligne1 = ligne1 & " " & AlignerTexteÀDroite(RAP_M_TempMoy_a(gintLangue), 8)
            ligne2 = ligne2 & " " & AlignerTexteÀDroite(RAP_M_TempMoy_b(gintLangue), 8)
            ligne3 = ligne3 & " " & AlignerTexteÀDroite(RAP_M_Celsius, 8)
        End If

        If mblnHumRel Then
            ligne1 = ligne1 & " " & AlignerTexteÀDroite(RAP_M_Hum_a(gintLangue), 8)
            ligne2 = ligne2 & " " & AlignerTexteÀDroite(RAP_M_Hum_b(gintLangue), 8)
            ligne3 = ligne3 & " " & AlignerTexteÀDroite(RAP_M_Pourcentage, 8)
        End If

        If mblnPrécip Then
            ligne1 = ligne1 & " " & AlignerTexteÀDroite(RAP_M_Préc(gintLangue), 8)
            ligne2 = ligne2 & " " & AlignerTexteÀDroite(RAP_M_mm, 8)
            ligne3 = ligne3 & " " & Space(8)
        End If

        If mblnPrécipCum Then
            ligne1 = ligne1 & " " & AlignerTexteÀDroite(RAP_M_PrécCum_a(gintLangue), 8)
            ligne2 = ligne2 & " " & AlignerTexteÀDroite(RAP_M_PrécCum_b(gintLangue), 8)
            ligne3 = ligne3 & " " & AlignerTexteÀDroite(RAP_M_mm, 8)
        End If

        ' The weather block starts two characters past the date block, after the separating space.
        ' For example, with an 18-character date block and one column selected, Len(ligne1) is 27,
        ' so longueurMétéo is 27 - 20 + 1 = 8.
        noPosInitialMétéo = noPosFinal + 2
        noPosFinalMétéo = Len(ligne1)
        Dim longueurMétéo As Integer = noPosFinalMétéo - noPosInitialMétéo + 1
        ' When no column flag is set (only degree-days were chosen), the computed length is -1, so
        ' a fixed width of 53 is used for the title lines instead.
        If longueurMétéo < 0 Then longueurMétéo = 53

        ' Mid cuts the title and station name to the weather block width, and AlignerTexteÀGauche
        ' pads them to it, so the dash line beneath has the same width.
        Dim ligneTitreMétéo As String = Space(longueur) & " " & AlignerTexteÀGauche(Mid(RAP_M_Météo(gintLangue), 1, longueurMétéo), longueurMétéo)
        Dim ligneNomStation As String = Space(longueur) & " " & AlignerTexteÀGauche(Mid(nomStation, 1, longueurMétéo), longueurMétéo)
        Dim ligneTirets As String = Space(longueur) & " " & New String("-"c, longueurMétéo)

        ' The trailing vbCrLf, added on top of the line end that PrintLine writes, leaves a blank
        ' line between the headers and the first data row.
        PrintLine(mNoFichRapMétéo, ligneTitreMétéo & vbCrLf & _
                                   ligneNomStation & vbCrLf & _
                                   ligneTirets & vbCrLf & _
                                   ligne1 & vbCrLf & _
                                   ligne2 & vbCrLf & _
                                   ligne3 & vbCrLf)

    End Sub

    ''' <summary>
    ''' Writes one data row from mTableauRapportMétéo. It prints the day of year as three digits,
    ''' "dd mm", and the hour, then every selected value with one decimal. The If blocks run in the
    ''' same order as in ÉcrireEntêtesColonnes.
    ''' </summary>
    Private Sub ÉcrireLigneDonnéesMétéo(ByVal indiceTableau As Integer)

        Dim ligneÀÉcrire As String

        ligneÀÉcrire = AlignerTexteÀDroite(Format(mTableauRapportMétéo(indiceTableau).dateHeure.DayOfYear, "000"), 4)
        ligneÀÉcrire = ligneÀÉcrire & " " & AlignerTexteÀDroite(Format(mTableauRapportMétéo(indiceTableau).dateHeure.Day, "00") & " " & _
                                                                Format(mTableauRapportMétéo(indiceTableau).dateHeure.Month, "00"), 6)
        ' The hour is printed without padding to two digits and is right-aligned within 6
        ' characters.
        ligneÀÉcrire = ligneÀÉcrire & " " & AlignerTexteÀDroite(CStr(mTableauRapportMétéo(indiceTableau).dateHeure.Hour), 6)

        If mblnTempMin Then
            ligneÀÉcrire = ligneÀÉcrire & " " & AlignerTexteÀDroite(Format(mTableauRapportMétéo(indiceTableau).tempMin, "0.0"), 8)
        End If

        If mblnTempMax Then
            ligneÀÉcrire = ligneÀÉcrire & " " & AlignerTexteÀDroite(Format(mTableauRapportMétéo(indiceTableau).tempMax, "0.0"), 8)
        End If

        If mblnTempMoy Then
            ligneÀÉcrire = ligneÀÉcrire & " " & AlignerTexteÀDroite(Format(mTableauRapportMétéo(indiceTableau).tempMoy, "0.0"), 8)
        End If

        If mblnHumRel Then
            ligneÀÉcrire = ligneÀÉcrire & " " & AlignerTexteÀDroite(Format(mTableauRapportMétéo(indiceTableau).humRel, "0.0"), 8)
        End If

        If mblnPrécip Then
            ligneÀÉcrire = ligneÀÉcrire & " " & AlignerTexteÀDroite(Format(mTableauRapportMétéo(indiceTableau).précip, "0.0"), 8)
        End If

        If mblnPrécipCum Then
            ' Rows before the cumulation start hold the sentinel and get an 8-space cell, which
            ' keeps any later columns aligned.
            If mTableauRapportMétéo(indiceTableau).précipCum <> mCODE_VALEUR_NULLE Then
                ligneÀÉcrire = ligneÀÉcrire & " " & AlignerTexteÀDroite(Format(mTableauRapportMétéo(indiceTableau).précipCum, "0.0"), 8)
            Else
                ligneÀÉcrire = ligneÀÉcrire & " " & Space(8)
            End If
        End If

        PrintLine(mNoFichRapMétéo, ligneÀÉcrire)

    End Sub

    Private Sub FermerRapportMétéo()
        FileClose(mNoFichRapMétéo)
    End Sub

    ''' <summary>
    ''' Builds mTabStationsPourRapMétéo from the selected groups first, then from stations selected
    ''' individually. Only stations with a file-name row for ANNÉE_COURANTE are kept. Missing
    ''' groups, empty groups and unknown stations are logged and skipped. The function returns True
    ''' only when at least one station was collected.
    ''' </summary>
    Private Function InitTabStationsPourRapMétéo() As Boolean

        Dim msg As String
        Dim maBd As Database = Nothing
        Dim i As Integer
        Dim stationDéjàDansListe As Boolean
        Dim j As Integer
        Dim compteur As Integer = 0
        Dim nbGroupe As Integer
        Dim nbStations As Integer
        Dim strNomGroupe As String
        Dim strNomStation As String
        Dim recordset1A As Recordset = Nothing    'Objet recordset de fichier MDB du CIPRA (lecture)
        Dim intBorneInférieure As Integer
        Dim intBorneSupérieure As Integer
        Dim arguments() As String

        ' Starts from an empty table so a repeated run does not carry stations over; later code
        ' tests the table with Is Nothing.
        Erase mTabStationsPourRapMétéo

        'Vérifie la version du fichier (pas bonne version si fichier est corrompu ou si mot de passe ne fonctionne pas)
        If Not VérifierVersionBdCipra() Then
            InitTabStationsPourRapMétéo = False
            Exit Function
        End If

        'Ouverture du fichier CIPRA
        If Not OuvrirBdCipra(maBd) Then
            InitTabStationsPourRapMétéo = False
            Exit Function
        End If

        ' The global selection arrays may be Nothing, which counts as zero entries and skips the
        ' matching loop.
        If gstrNomsGroupesStationsMétéoSélectionnés Is Nothing Then
            nbGroupe = 0
        Else
            nbGroupe = gstrNomsGroupesStationsMétéoSélectionnés.GetLength(0)
        End If

        If gstrNomsStationsMétéoSélectionnées Is Nothing Then
            nbStations = 0
        Else
            nbStations = gstrNomsStationsMétéoSélectionnées.GetLength(0)
        End If

        'Traitement des stations de groupe
        If nbGroupe > 0 Then

            intBorneInférieure = LBound(gstrNomsGroupesStationsMétéoSélectionnés)
            intBorneSupérieure = UBound(gstrNomsGroupesStationsMétéoSélectionnés)

            For i = intBorneInférieure To intBorneSupérieure

                'Procède à l'ouverture au niveau du groupe
                strNomGroupe = gstrNomsGroupesStationsMétéoSélectionnés(i)

                'Vérification de la présence du groupe dans le fichier Cipra
                On Error GoTo GestionErreur
                ' The first query only checks that the group exists, so a missing group and a
                ' group with no stations for the year produce different log messages.
                ' DoublerLesApostrophes doubles quotes inside the SQL literal.
                recordset1A = maBd.OpenRecordset("SELECT NomGroupe FROM Groupe WHERE NomGroupe = '" & DoublerLesApostrophes(strNomGroupe) & "'", RecordsetTypeEnum.dbOpenSnapshot)
                ' Error trapping is enabled only around each query; any failure jumps to
                ' GestionErreur and ends the whole function.
                On Error GoTo 0

                With recordset1A
                    If (.BOF And .EOF) Then
                        arguments = {"|1", strNomGroupe}
                        msg = ResolveResString(MÀJ_Msg30(gintLangue), arguments)
                        ÉcrireTexteDansFichierLog(msg)
                        ÉcrireSéparateurMsgDansFichierLog()

                    Else
                        ' The existence-check recordset is closed before the variable is reused.
                        ' The Close after the outer With then closes whichever recordset is
                        ' current.
                        recordset1A.Close()
                        On Error GoTo GestionErreur
                        recordset1A = maBd.OpenRecordset( _
                        "SELECT NomStation, Latitude, Longitude, Altitude, FuseauHoraire, " & _
                         "NomFichDonnéesMétéoBrutes, NomFichDonnéesMétéoCipra, NomFichPrévMétéoBrutes, " & _
                         "NomFichPrévMétéoCipra " & _
                         "FROM Groupe, StationParGroupe, StationMétéo, NomsFichiersDonnéesMétéo " & _
                         "WHERE Groupe.NoGroupe = StationParGroupe.NoGroupe AND " & _
                         "StationParGroupe.NoStation = StationMétéo.NoStation AND " & _
                         "StationMétéo.NoStation = NomsFichiersDonnéesMétéo.NoStation AND " & _
                         "NomGroupe = '" & DoublerLesApostrophes(strNomGroupe) & "' AND " & _
                         "Année = " & CStr(ANNÉE_COURANTE), RecordsetTypeEnum.dbOpenSnapshot)
                        On Error GoTo 0

                        With recordset1A
                            If (.BOF And .EOF) Then
                                arguments = {"|1", CStr(ANNÉE_COURANTE), "|2", strNomGroupe}
                                msg = ResolveResString(MÀJ_Msg31(gintLangue), arguments)
                                ÉcrireTexteDansFichierLog(msg)
                                ÉcrireSéparateurMsgDansFichierLog()

                            Else

                                ' A station belonging to several selected groups is added only
                                ' once, and the field values from its first occurrence are kept.
                                .MoveFirst()
                                Do While Not .EOF

                                    'Nom de la station en cours de lecture
                                    strNomStation = CStr(.Fields("NomStation").Value)

                                    'Déterminer si on est en présence d'une première station ou non
                                    If (mTabStationsPourRapMétéo Is Nothing) Then
                                        stationDéjàDansListe = False
                                    Else
                                        ' stationDéjàDansListe becomes True when the name is already in
                                        ' the list, and the station is added only when it stays
                                        ' False.
                                        stationDéjàDansListe = False
                                        intBorneInférieure = LBound(mTabStationsPourRapMétéo)
                                        intBorneSupérieure = UBound(mTabStationsPourRapMétéo)
                                        For j = intBorneInférieure To intBorneSupérieure
                                            If mTabStationsPourRapMétéo(j).nomStation = strNomStation Then
                                                stationDéjàDansListe = True
                                                Exit For
                                            End If
                                        Next
                                    End If

                                    If Not stationDéjàDansListe Then
                                        ' The table grows by one slot per new station. compteur is
                                        ' shared with the individual-station loop, so those
                                        ' stations are appended after the group stations.
                                        ReDim Preserve mTabStationsPourRapMétéo(compteur)
                                        mTabStationsPourRapMétéo(compteur).nomStation = CStr(.Fields("NomStation").Value)
                                        mTabStationsPourRapMétéo(compteur).latitude = CSng(.Fields("Latitude").Value)
                                        mTabStationsPourRapMétéo(compteur).longitude = CSng(.Fields("Longitude").Value)
                                        mTabStationsPourRapMétéo(compteur).altitude = CSng(.Fields("Altitude").Value)
                                        mTabStationsPourRapMétéo(compteur).fuseauHoraire = CSng(.Fields("FuseauHoraire").Value)
                                        mTabStationsPourRapMétéo(compteur).nomFichMétéoDownloadé = CStr(.Fields("NomFichDonnéesMétéoBrutes").Value)
                                        mTabStationsPourRapMétéo(compteur).nomFichMétéoCipra = CStr(.Fields("NomFichDonnéesMétéoCipra").Value)
                                        mTabStationsPourRapMétéo(compteur).nomFichPrévMétéoDownloadé = CStr(.Fields("NomFichPrévMétéoBrutes").Value)
                                        mTabStationsPourRapMétéo(compteur).nomFichPrévMétéoCipra = CStr(.Fields("NomFichPrévMétéoCipra").Value)
                                        compteur = compteur + 1
                                    End If

                                    .MoveNext()
                                Loop

                            End If
                        End With
                    End If
                End With
                recordset1A.Close()
            Next

        End If

        'Ajouter les stations qui ont été sélectionnées de façon indépendante (pas à travers des groupes)
        If nbStations > 0 Then

            intBorneInférieure = LBound(gstrNomsStationsMétéoSélectionnées)
            intBorneSupérieure = UBound(gstrNomsStationsMétéoSélectionnées)

            For i = intBorneInférieure To intBorneSupérieure

                strNomStation = gstrNomsStationsMétéoSélectionnées(i)

                On Error GoTo GestionErreur
                ' Same columns as the group query, but filtered by station name; only the first
                ' matching row is used.
                recordset1A = maBd.OpenRecordset( _
                   "SELECT NomStation, Latitude, Longitude, Altitude, FuseauHoraire, " & _
                   "NomFichDonnéesMétéoBrutes, NomFichDonnéesMétéoCipra, NomFichPrévMétéoBrutes, NomFichPrévMétéoCipra " & _
                   "FROM StationMétéo INNER JOIN NomsFichiersDonnéesMétéo ON " & _
                   "StationMétéo.NoStation = NomsFichiersDonnéesMétéo.NoStation " & _
                   "WHERE NomStation = '" & DoublerLesApostrophes(strNomStation) & "' " & _
                   "AND Année = " & CStr(ANNÉE_COURANTE), RecordsetTypeEnum.dbOpenSnapshot)
                On Error GoTo 0

                With recordset1A

                    If (.BOF And .EOF) Then
                        arguments = {"|1", strNomStation, "|2", CStr(ANNÉE_COURANTE)}
                        msg = ResolveResString(MÀJ_Msg32(gintLangue), arguments)
                        ÉcrireTexteDansFichierLog(msg)
                        ÉcrireSéparateurMsgDansFichierLog()

                    Else

                        ' No loop here: even if several rows match the name and year, only the
                        ' first row is read.
                        .MoveFirst()

                        'Déterminer si on est en présence d'une première station ou non
                        If (mTabStationsPourRapMétéo Is Nothing) Then
                            stationDéjàDansListe = False
                        Else
                            stationDéjàDansListe = False
                            intBorneInférieure = LBound(mTabStationsPourRapMétéo)
                            intBorneSupérieure = UBound(mTabStationsPourRapMétéo)
                            For j = intBorneInférieure To intBorneSupérieure
                                If mTabStationsPourRapMétéo(j).nomStation = strNomStation Then
                                    stationDéjàDansListe = True
                                    Exit For
                                End If
                            Next
                        End If

                        If Not stationDéjàDansListe Then
                            ReDim Preserve mTabStationsPourRapMétéo(compteur)
                            mTabStationsPourRapMétéo(compteur).nomStation = CStr(.Fields("NomStation").Value)
                            mTabStationsPourRapMétéo(compteur).latitude = CSng(.Fields("Latitude").Value)
                            mTabStationsPourRapMétéo(compteur).longitude = CSng(.Fields("Longitude").Value)
                            mTabStationsPourRapMétéo(compteur).altitude = CSng(.Fields("Altitude").Value)
                            mTabStationsPourRapMétéo(compteur).fuseauHoraire = CSng(.Fields("FuseauHoraire").Value)
                            mTabStationsPourRapMétéo(compteur).nomFichMétéoDownloadé = CStr(.Fields("NomFichDonnéesMétéoBrutes").Value)
                            mTabStationsPourRapMétéo(compteur).nomFichMétéoCipra = CStr(.Fields("NomFichDonnéesMétéoCipra").Value)
                            mTabStationsPourRapMétéo(compteur).nomFichPrévMétéoDownloadé = CStr(.Fields("NomFichPrévMétéoBrutes").Value)
                            mTabStationsPourRapMétéo(compteur).nomFichPrévMétéoCipra = CStr(.Fields("NomFichPrévMétéoCipra").Value)
                            compteur = compteur + 1
                        End If

                    End If
                End With
                recordset1A.Close()
            Next

        End If

        ' The database is closed before the result is checked; the error path closes it
        ' separately.
        FermerBdCipra(maBd)

        'Vérifier si on a au moins une station
        If mTabStationsPourRapMétéo Is Nothing Then
            nbStations = 0
        Else
            nbStations = mTabStationsPourRapMétéo.GetLength(0)
        End If

        If nbStations > 0 Then
            InitTabStationsPourRapMétéo = True
        Else
            msg = RAPPORT_MÉTÉO_Msg3(gintLangue)
            ÉcrireTexteDansFichierLog(msg)
            ÉcrireSéparateurMsgDansFichierLog()
            InitTabStationsPourRapMétéo = False
        End If

        ' Prevents the normal path from falling into the error handler below.
        Exit Function

' Reached from any failing query. It logs the error number and description, returns False, and
' closes the database.
GestionErreur:
        msg = MSG_ERREUR(gintLangue) & vbCrLf & _
              ResolveResString(MSG_ERREUR_NO(gintLangue), New String() {"|1", CStr(Err.Number)}) & vbCrLf & _
              Err.Description
        ÉcrireTexteDansFichierLog(msg)
        ÉcrireSéparateurMsgDansFichierLog()
        InitTabStationsPourRapMétéo = False
        FermerBdCipra(maBd)

    End Function

    ''' <summary>
    ''' Entry point for the report step. It updates the progress form, checks that at least one data
    ''' type was chosen, loads the stations, then writes the report file station by station.
    ''' </summary>
    Public Sub MainRapportMétéo()

        Dim blnInit As Boolean

        Cursor.Current = Cursors.WaitCursor

        gFormExécutionAutomatique.Label1.Text = PRODUCTION_RAPPORT_MÉTÉO(gintLangue)
        gFormExécutionAutomatique.ProgressBar1.Value = 0
        gFormExécutionAutomatique.Label2.Text = ""
        Application.DoEvents()

        Cursor.Current = Cursors.WaitCursor
        gFormExécutionAutomatique.Refresh()

        Dim texte As String = PRODUCTION_RAPPORT_MÉTÉO(gintLangue)
        ÉcrireTexteDansFichierLog(texte)
        ÉcrireSéparateurMsgDansFichierLog()

        Dim strNomFichRapMétéo As String = gstrPathEtNomFichRapportMétéo

        ' All eight flags are tested. When none is set, the step is logged and ends before any
        ' report file is created.
        If Not gblnDonnéeMétéo1 And Not gblnDonnéeMétéo2 And Not gblnDonnéeMétéo3 And Not gblnDonnéeMétéo4 And _
           Not gblnDonnéeMétéo5 And Not gblnDonnéeMétéo6 And Not gblnDonnéeMétéo7 And Not gblnDonnéeMétéo8 Then

            texte = RAPPORT_MÉTÉO_Msg2(gintLangue)
            ÉcrireTexteDansFichierLog(texte)
            ÉcrireSéparateurMsgDansFichierLog()
            Cursor.Current = Cursors.Default
            Exit Sub

        Else
            mblnTempMin = gblnDonnéeMétéo1
            mblnTempMax = gblnDonnéeMétéo2
            mblnTempMoy = gblnDonnéeMétéo3
            mblnHumRel = gblnDonnéeMétéo4
            mblnPrécip = gblnDonnéeMétéo5
            mblnPrécipCum = gblnDonnéeMétéo6
            mblnDjCumBase5 = gblnDonnéeMétéo7
            mblnDjCumBase10 = gblnDonnéeMétéo8
        End If

        Dim intNbStations As Integer

        ' These are computed once, after the column flags are copied, because the Choisi functions
        ' read those flags.
        mblnChoisiDonnéesÀCumuler = ChoisiDonnéesÀCumuler()
        mblnChoisiDonnéesPrécipÀCumuler = ChoisiDonnéesPrécipÀCumuler()
        mblnChoisiDonnéesDJÀCumuler = ChoisiDonnéesDJÀCumuler()
        ' Both cumulations start on March 1 of the current year, as the degree-day legend says.
        mDateHeureDébutCumulDJ = New Date(ANNÉE_COURANTE, 3, 1, 0, 0, 0)
        mDateHeureDébutCumulPrécip = mDateHeureDébutCumulDJ

        blnInit = InitTabStationsPourRapMétéo()
        If Not blnInit Then
            Cursor.Current = Cursors.Default
            Exit Sub
        Else
            ' Length is only read on the success path, where InitTabStationsPourRapMétéo
            ' guarantees a non-empty table.
            intNbStations = mTabStationsPourRapMétéo.Length
        End If

        Dim i As Integer
        Dim compteur As Integer

        ' The report file is opened only after the station list is known; if opening fails,
        ' nothing is written and no station is processed.
        blnInit = OuvrirRapportMétéo(strNomFichRapMétéo)
        If blnInit Then

            PrintLine(mNoFichRapMétéo, DateHeureDuSystème() & Space(4) & RAP_M_HOR_TITRE(gintLangue) & " " & CStr(ANNÉE_COURANTE) & vbCrLf)

            ' Only cumulative precipitation prints its start date in the title area; the hour
            ' printed is always 0, since the start is set at midnight.
            If mblnChoisiDonnéesPrécipÀCumuler Then
                PrintLine(mNoFichRapMétéo, ResolveResString(RAP_M_DateDébutCumul(gintLangue), {"|1", LaDateJourMoisAnnéeAuLong(mDateHeureDébutCumulPrécip),
                                                                                  "|2", CStr(mDateHeureDébutCumulPrécip.Hour)}) & vbCrLf)
            End If

            compteur = 0
            gFormExécutionAutomatique.ProgressBar1.Minimum = 0
            ' Maximum equals the station count and the value is raised before each station, so the
            ' bar is full while the last station is processed.
            gFormExécutionAutomatique.ProgressBar1.Maximum = intNbStations
            For i = 0 To intNbStations - 1
                compteur = compteur + 1
                gFormExécutionAutomatique.ProgressBar1.Value = compteur
                gFormExécutionAutomatique.Label2.Text = mTabStationsPourRapMétéo(i).nomStation & "..."
                Application.DoEvents()
                Cursor.Current = Cursors.WaitCursor
                gFormExécutionAutomatique.Refresh()

                texte = mTabStationsPourRapMétéo(i).nomStation & "..."
                ÉcrireTexteDansFichierLog(texte)
                ÉcrireSéparateurMsgDansFichierLog()

                ' The loop index is passed as a table index, not a database station number.
                RapportMétéo(i)

            Next

            FermerRapportMétéo()

        End If

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Opens the report file for output, creating or truncating it, with a read/write share lock.
    ''' It returns True on success and logs a specific message otherwise.
    ''' </summary>
    Private Function OuvrirRapportMétéo(ByVal pathEtNomFichRapMétéo As String) As Boolean

        Dim msg As String

        mNoFichRapMétéo = FreeFile()

        ' Resume Next lets a FileOpen failure land in Err.Number instead of raising, so the Select
        ' below can classify it.
        On Error Resume Next

        FileOpen(mNoFichRapMétéo, pathEtNomFichRapMétéo, OpenMode.Output, OpenAccess.Default, OpenShare.LockReadWrite)

        ' 70 and 75 are the Visual Basic runtime codes for permission denied and path/file access
        ' error; other codes are logged with their number and description.
        Select Case Err.Number
            Case 0
                OuvrirRapportMétéo = True
            Case 70
                'Accès refusé au fichier
                msg = MSG_ERREUR(gintLangue) & vbCrLf & _
                      pathEtNomFichRapMétéo & vbCrLf & _
                      MSG_FICHIER_ACCÈS_REFUSÉ(gintLangue)
                ÉcrireTexteDansFichierLog(msg)
                ÉcrireSéparateurMsgDansFichierLog()
                OuvrirRapportMétéo = False
            Case 75
                'Fichier est protégé 
                msg = MSG_ERREUR(gintLangue) & vbCrLf & _
                      pathEtNomFichRapMétéo & vbCrLf & _
                      ERR_FICHIER_PROTÉGÉ(gintLangue)
                ÉcrireTexteDansFichierLog(msg)
                ÉcrireSéparateurMsgDansFichierLog()
                OuvrirRapportMétéo = False
            Case Else
                msg = MSG_ERREUR(gintLangue) & vbCrLf & _
                      ResolveResString(MSG_ERREUR_NO(gintLangue), New String() {"|1", CStr(Err.Number)}) & vbCrLf & _
                      Err.Description
                ÉcrireTexteDansFichierLog(msg)
                ÉcrireSéparateurMsgDansFichierLog()
                OuvrirRapportMétéo = False
        End Select
        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Writes one station's section. It reads the station's Cipra file and keeps the last 48
    ''' records, reaching back to the cumulation start if that is earlier. It fills the cumulative
    ''' values, prints headers, the last 48 rows and the degree-day totals, then closes the file.
    ''' </summary>
    Private Sub RapportMétéo(ByVal noStation As Integer)

        Dim noFichMétéoCip As Integer
        Dim variableEnrEntêteFichMétéoCip As enrEntêteFichMétéoCipra
        Dim variableEnrFichMétéoCipra As enrFichMétéoCipra
        Dim s As String
        Dim nomStation As String = mTabStationsPourRapMétéo(noStation).nomStation
        Dim nomFichMétéoCipra As String = IO.Path.Combine(gstrDossierAnnée, mTabStationsPourRapMétéo(noStation).nomFichMétéoCipra)

        Erase mTableauRapportMétéo

        ' If the Cipra file cannot be opened, nothing is written for this station and the loop in
        ' MainRapportMétéo moves on.
        If Not OuvrirFichierCipEnLecture(nomStation, nomFichMétéoCipra, ANNÉE_COURANTE, noFichMétéoCip) Then
            Exit Sub
        End If

        ' Record 1 is the header and data starts at record 2, so n1 is the first of the last 48
        ' records, clamped to 2. For example, with 1000 records n1 = 953; with 30 records n1 =
        ' -17, which is raised to 2.
        Dim n2 As Long = LOF(noFichMétéoCip) \ Len(variableEnrFichMétéoCipra)
        Dim n1 As Long = n2 - 48 + 1
        If n1 <= 1 Then n1 = 2
        Dim n As Long
        Dim noEnregRapMétéoCour As Long

        If mblnChoisiDonnéesÀCumuler Then

            If mblnChoisiDonnéesPrécipÀCumuler Then

                n = 1
                FileGet(noFichMétéoCip, variableEnrEntêteFichMétéoCip, n)
                ' The record holding the cumulation start lies one record per hour after the
                ' header's start time, offset by 2 because record 2 holds the first hour. For
                ' example, a start of Jan 1 00:00 in a non-leap year gives 1416 hours, so record
                ' 1418. n1 moves back only when that record lies before the last-48 window.
                noEnregRapMétéoCour = DateDiff("h", variableEnrEntêteFichMétéoCip.dateHeureDébut, mDateHeureDébutCumulPrécip) + 2
                If noEnregRapMétéoCour >= 2 And noEnregRapMétéoCour < n1 Then
                    n1 = noEnregRapMétéoCour
                End If

            End If

            ' Same computation for degree-days; since both start dates are equal, it yields the
            ' same record number.
            If mblnChoisiDonnéesDJÀCumuler Then

                n = 1
                FileGet(noFichMétéoCip, variableEnrEntêteFichMétéoCip, n)
                noEnregRapMétéoCour = DateDiff("h", variableEnrEntêteFichMétéoCip.dateHeureDébut, mDateHeureDébutCumulDJ) + 2
                If noEnregRapMétéoCour >= 2 And noEnregRapMétéoCour < n1 Then
                    n1 = noEnregRapMétéoCour
                End If

            End If

        End If

        ' Array size covers n1 to n2 inclusive. With a header-only file (n2 = 1, n1 = 2), the
        ' count is 0 and the array is empty, so the later loops do nothing.
        Dim nbEnregsÀCharger As Long = n2 - n1 + 1
        ReDim mTableauRapportMétéo(nbEnregsÀCharger - 1)

        Dim compteur As Integer = 0
        ' Fields are copied by record position; précipCum is filled afterwards only if cumulation
        ' is requested.
        For n = n1 To n2
            FileGet(noFichMétéoCip, variableEnrFichMétéoCipra, n)
            mTableauRapportMétéo(compteur).dateHeure = variableEnrFichMétéoCipra.dateHeure
            mTableauRapportMétéo(compteur).tempMin = variableEnrFichMétéoCipra.températureMinAir
            mTableauRapportMétéo(compteur).tempMax = variableEnrFichMétéoCipra.températureMaxAir
            mTableauRapportMétéo(compteur).tempMoy = variableEnrFichMétéoCipra.températureMoyAir
            mTableauRapportMétéo(compteur).humRel = variableEnrFichMétéoCipra.humiditéRelative
            mTableauRapportMétéo(compteur).précip = variableEnrFichMétéoCipra.précipitations
            compteur = compteur + 1
        Next

        'Calcul des valeurs cumulées si demandé
        Dim noEnregDébutCumul As Integer
        Dim trouveDébutCumul As Boolean
        Dim i As Integer

        Dim cumulPrécip As Single
        Dim cumulDJulienBase10 As Single
        Dim cumulDJulienBase5 As Single

        If mblnChoisiDonnéesÀCumuler Then

            If mblnChoisiDonnéesPrécipÀCumuler Then

                trouveDébutCumul = False

                ' Finds the row whose timestamp equals the cumulation start exactly; a missing
                ' midnight record leaves trouveDébutCumul False.
                For i = LBound(mTableauRapportMétéo) To UBound(mTableauRapportMétéo)

                    If mTableauRapportMétéo(i).dateHeure = mDateHeureDébutCumulPrécip Then
                        trouveDébutCumul = True
                        noEnregDébutCumul = i
                        Exit For
                    End If

                Next

                If trouveDébutCumul Then

                    cumulPrécip = 0

                    ' Rows before the start get the sentinel, so they print as blank cells.
                    For i = LBound(mTableauRapportMétéo) To noEnregDébutCumul - 1
                        mTableauRapportMétéo(i).précipCum = mCODE_VALEUR_NULLE
                    Next

                    ' Running sum from the start row. For example, hourly values 0.5, 0 and 1.2
                    ' give 0.5, 0.5 and 1.7.
                    For i = noEnregDébutCumul To UBound(mTableauRapportMétéo)
                        cumulPrécip = cumulPrécip + mTableauRapportMétéo(i).précip
                        mTableauRapportMétéo(i).précipCum = cumulPrécip
                    Next

                Else

                    ' With no start row in the loaded range, the whole cumulative column prints
                    ' blank.
                    For i = LBound(mTableauRapportMétéo) To UBound(mTableauRapportMétéo)
                        mTableauRapportMétéo(i).précipCum = mCODE_VALEUR_NULLE
                    Next

                End If

            End If

            If mblnChoisiDonnéesDJÀCumuler Then

                trouveDébutCumul = False

                For i = LBound(mTableauRapportMétéo) To UBound(mTableauRapportMétéo)

                    If mTableauRapportMétéo(i).dateHeure = mDateHeureDébutCumulDJ Then
                        trouveDébutCumul = True
                        noEnregDébutCumul = i
                        Exit For
                    End If

                Next

                ' Splits the rows from the start into consecutive 24-record days, taking the
                ' highest tempMax and lowest tempMin of each day. It passes them with base 5 and
                ' 40 to DegrésJoursStandardSimple and sums the results. TAMAX and TAMIN start at
                ' -99 and 99 so the first record always replaces them.
                If mblnDjCumBase5 Then

                    If trouveDébutCumul Then
                        Dim ClsDjDj As AAC_DegresJours.clsDegrésJours = New AAC_DegresJours.clsDegrésJoursClass
                        Dim djBase As Integer = 5
                        Dim TempAireMax As Single = 40.0#
                        cumulDJulienBase5 = 0.0#
                        Dim heureCourante As Integer
                        Dim indice As Integer = noEnregDébutCumul
                        Dim TAMAX, TAMIN As Single
                        While indice <= UBound(mTableauRapportMétéo)
                            TAMAX = -99.0#
                            TAMIN = 99.0#
                            heureCourante = 1
                            Do
                                ' A trailing partial day leaves the loop before being added. For
                                ' example, 50 rows from the start add two full days and ignore the
                                ' last 2 rows.
                                If indice > UBound(mTableauRapportMétéo) Then
                                    Exit While
                                End If
                                If mTableauRapportMétéo(indice).tempMax > TAMAX Then
                                    TAMAX = mTableauRapportMétéo(indice).tempMax
                                End If
                                If mTableauRapportMétéo(indice).tempMin < TAMIN Then
                                    TAMIN = mTableauRapportMétéo(indice).tempMin
                                End If
                                indice = indice + 1
                                heureCourante = heureCourante + 1
                            Loop While heureCourante <= 24
                            cumulDJulienBase5 = cumulDJulienBase5 + ClsDjDj.DegrésJoursStandardSimple(TAMAX, TAMIN, djBase, TempAireMax)
                        End While
                    Else
                        ' Without a start row the total becomes the sentinel, and the summary line
                        ' is printed without a number.
                        cumulDJulienBase5 = mCODE_VALEUR_NULLE
                    End If

                End If

                ' Same day-by-day accumulation as base 5, with base 10 passed to
                ' DegrésJoursStandardSimple.
                If mblnDjCumBase10 Then

                    If trouveDébutCumul Then
                        Dim ClsDjDj As AAC_DegresJours.clsDegrésJours = New AAC_DegresJours.clsDegrésJoursClass
                        Dim djBase As Integer = 10
                        Dim TempAireMax As Single = 40.0#
                        cumulDJulienBase10 = 0.0#
                        Dim heureCourante As Integer
                        Dim indice As Integer = noEnregDébutCumul
                        Dim TAMAX, TAMIN As Single
                        While indice <= UBound(mTableauRapportMétéo)
                            TAMAX = -99.0#
                            TAMIN = 99.0#
                            heureCourante = 1
                            Do
                                If indice > UBound(mTableauRapportMétéo) Then
                                    Exit While
                                End If
                                If mTableauRapportMétéo(indice).tempMax > TAMAX Then
                                    TAMAX = mTableauRapportMétéo(indice).tempMax
                                End If
                                If mTableauRapportMétéo(indice).tempMin < TAMIN Then
                                    TAMIN = mTableauRapportMétéo(indice).tempMin
                                End If
                                indice = indice + 1
                                heureCourante = heureCourante + 1
                            Loop While heureCourante <= 24
                            cumulDJulienBase10 = cumulDJulienBase10 + ClsDjDj.DegrésJoursStandardSimple(TAMAX, TAMIN, djBase, TempAireMax)
                        End While
                    Else
                        cumulDJulienBase10 = mCODE_VALEUR_NULLE
                    End If

                End If

            End If

        End If

        ÉcrireEntêtesColonnes(nomStation)

        ' Only the last 48 rows are printed, even though the array may reach back to March 1, so
        ' the printed cumulative values are totals since the start. For example, an array of 1500
        ' rows prints indices 1452 to 1499.
        Dim indiceDébut As Integer = UBound(mTableauRapportMétéo) - 48 + 1
        If indiceDébut < LBound(mTableauRapportMétéo) Then indiceDébut = LBound(mTableauRapportMétéo)

        For compteur = indiceDébut To UBound(mTableauRapportMétéo)
            ÉcrireLigneDonnéesMétéo(compteur)
        Next

        ' Degree-day totals follow the rows after a blank line, one line per selected base.
        If mblnChoisiDonnéesDJÀCumuler Then

            PrintLine(mNoFichRapMétéo)

            Dim températureBase As Integer

            If mblnDjCumBase5 Then
                températureBase = 5
                If cumulDJulienBase5 <> mCODE_VALEUR_NULLE Then
                    s = ResolveResString(RAP_M_DegrésJoursCumulé(gintLangue), {"|1", CStr(températureBase)}) & _
                        Format(cumulDJulienBase5, "0.0") & " " & _
                        RAP_O_DegrésJoursAbrégé(gintLangue)
                Else
                    s = ResolveResString(RAP_M_DegrésJoursCumulé(gintLangue), {"|1", CStr(températureBase)})
                End If
                PrintLine(mNoFichRapMétéo, s)
            End If

            If mblnDjCumBase10 Then
                températureBase = 10
                If cumulDJulienBase10 <> mCODE_VALEUR_NULLE Then
                    s = ResolveResString(RAP_M_DegrésJoursCumulé(gintLangue), {"|1", CStr(températureBase)}) & _
                        Format(cumulDJulienBase10, "0.0") & " " & _
                        RAP_O_DegrésJoursAbrégé(gintLangue)
                Else
                    s = ResolveResString(RAP_M_DegrésJoursCumulé(gintLangue), {"|1", CStr(températureBase)})
                End If
                PrintLine(mNoFichRapMétéo, s)
            End If

        End If

        ' Two blank lines separate this station's section from the next.
        PrintLine(mNoFichRapMétéo)
        PrintLine(mNoFichRapMétéo)

        ' The Cipra file is closed and the array released before the next station reuses the
        ' module-level table.
        FermerFichierCip(noFichMétéoCip)

        Erase mTableauRapportMétéo

    End Sub

End Module
