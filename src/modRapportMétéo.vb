' Produces a plain-text weather report for the current year covering a set of stations.
' MainRapportMétéo copies the user's eight data choices into module flags, builds the station list
' from the Cipra database, opens one output file and calls RapportMétéo for each station in turn.
' RapportMétéo reads the station's random-access Cipra file into mTableauRapportMétéo, fills the
' cumulated precipitation column and the degree-day totals, then writes a header block, up to the
' last 48 rows and the degree-day lines. The header writer and the data-line writer read the same
' column flags and append columns in the same order, so the columns line up. Detected problems,
' such as unknown stations, empty or wrong-year files and file-open errors, are written to the log
' and either end the run or skip the station.
Option Strict Off
Option Explicit On

Imports System.IO
Imports dao

Module modRapportMétéo
	''' <summary>
	''' Marker stored in précipCum, dj5 and dj10 to mean no value could be computed; the writers
	''' test for it and print blanks or a bare label instead of a number.
	''' </summary>
	Private Const mCODE_VALEUR_NULLE As Integer = -9009
	
	
	''' <summary>
	''' File number of the report, taken from FreeFile in OuvrirRapportMétéo; every PrintLine in
	''' this module writes to it, and it stays open across all stations until FermerRapportMétéo.
	''' </summary>
	Private mNoFichRapMétéo As Integer
	''' <summary>
	''' Per-station buffer filled by RapportMétéo from the Cipra file and read by
	''' ÉcrireLigneDonnéesMétéo; it is set to Nothing before and after each station so no rows carry
	''' over.
	''' </summary>
	Private mTableauRapportMétéo() As typeRapportMétéo
	''' <summary>
	''' The eight flags from here down are copied from gblnDonnéeMétéo1 to 8 in MainRapportMétéo;
	''' the first six choose the report columns, the last two the degree-day totals at base 5 and
	''' base 10.
	''' </summary>
	Private mblnTempMin As Boolean
	Private mblnTempMax As Boolean
	Private mblnTempMoy As Boolean
	Private mblnHumRel As Boolean
	Private mblnPrécip As Boolean
	Private mblnPrécipCum As Boolean
	Private mblnDjCumBase5 As Boolean
	Private mblnDjCumBase10 As Boolean
	''' <summary>
	''' Cached results of the three ChoisiDonnées functions, computed once per run after the flags
	''' above are set.
	''' </summary>
	Private mblnChoisiDonnéesÀCumuler As Boolean
	Private mblnChoisiDonnéesPrécipÀCumuler As Boolean
	Private mblnChoisiDonnéesDJÀCumuler As Boolean
	''' <summary>
	''' Hours from which precipitation and degree-days are summed; RapportMétéo uses each both to
	''' move the first record read earlier and as the exact dateHeure to look for in the buffer.
	''' </summary>
	Private mDateHeureDébutCumulPrécip As Date
	Private mDateHeureDébutCumulDJ As Date
	''' <summary>
	''' Stations to report on, built by InitTabStationsPourRapMétéo with each name at most once;
	''' RapportMétéo receives an index into this array.
	''' </summary>
	Private mTabStationsPourRapMétéo() As stationMétéo
	
	''' <summary>
	''' One row per record read from the station's Cipra file; précipCum is filled only when
	''' cumulated precipitation is chosen, and holds mCODE_VALEUR_NULLE for rows before the
	''' cumulation start.
	''' </summary>
	Private Structure typeRapportMétéo
		Dim dateHeure As Date
		Dim tempMin As Single
		Dim tempMax As Single
		Dim tempMoy As Single
		Dim humRel As Single
		Dim précip As Single
		Dim précipCum As Single
	End Structure
	
	''' <summary>
	''' Derived only from the flags, so MainRapportMétéo must set the flags before calling this and
	''' the two functions below.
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
	''' Writes the six-line header block for one station: the year, the station name, a dash rule,
	''' then three rows of column labels and units built in step with ÉcrireLigneDonnéesMétéo.
	''' </summary>
	Private Sub ÉcrireEntêtesColonnes(ByRef nomStation As String)
		
		Dim intNoColNoJour As Integer
		Dim strEntête1 As String
		Dim strEntête2 As String
		Dim strEntête3 As String
		Dim intNoColFinEntête1 As Integer
		Dim intNoColFinEntête3 As Integer
		Dim intLarMaxTitre As Integer
		Dim intNoColAnnée As Integer
		Dim strFillerTitre As String

		Dim intNbreColonnes As Integer
        Dim strLigneUnité As String
        Dim strTitre As String

		' Each label is right-aligned to the width its data uses in ÉcrireLigneDonnéesMétéo (4 for
		' day of year, 6 for day-month, 6 for hour, 7 per measure), with one space between
		' columns, so a column change here must be matched there.
		strEntête1 = AlignerTexteÀDroite(RAP_NoJour_1(gintLangue), 4)
		strEntête2 = AlignerTexteÀDroite(RAP_NoJour_2(gintLangue), 4)
		strEntête3 = Space(4)
		
		strEntête1 = strEntête1 & " " & AlignerTexteÀDroite(RAP_JrMs(gintLangue), 6)
		strEntête2 = strEntête2 & " " & Space(6)
		strEntête3 = strEntête3 & " " & Space(6)
		
		
		strEntête1 = strEntête1 & " " & AlignerTexteÀDroite(RAP_Heure_1(gintLangue), 6)
		strEntête2 = strEntête2 & " " & AlignerTexteÀDroite(RAP_Heure_2(gintLangue), 6)
		strEntête3 = strEntête3 & " " & Space(6)
		
		intNoColNoJour = 1
		' With each piece padded to its width, the fixed part spans 4+1+6+1+6 = 18 characters, so
		' intNbreColonnes is 18; the title lines are indented by that much plus one space.
		intNoColFinEntête1 = Len(strEntête1)
        intNbreColonnes = intNoColFinEntête1 - intNoColNoJour + 1
		
		If mblnTempMin Then
			strEntête1 = strEntête1 & " " & AlignerTexteÀDroite(RAP_M_TempMin_1(gintLangue), 7)
			strEntête2 = strEntête2 & " " & AlignerTexteÀDroite(RAP_M_TempMin_2(gintLangue), 7)
			strEntête3 = strEntête3 & " " & AlignerTexteÀDroite(RAP_M_Celsius, 7)
		End If
		If mblnTempMax Then
			strEntête1 = strEntête1 & " " & AlignerTexteÀDroite(RAP_M_TempMax_1(gintLangue), 7)
			strEntête2 = strEntête2 & " " & AlignerTexteÀDroite(RAP_M_TempMax_2(gintLangue), 7)
			strEntête3 = strEntête3 & " " & AlignerTexteÀDroite(RAP_M_Celsius, 7)
		End If
		If mblnTempMoy Then
			strEntête1 = strEntête1 & " " & AlignerTexteÀDroite(RAP_M_TempMoy_1(gintLangue), 7)
			strEntête2 = strEntête2 & " " & AlignerTexteÀDroite(RAP_M_TempMoy_2(gintLangue), 7)
			strEntête3 = strEntête3 & " " & AlignerTexteÀDroite(RAP_M_Celsius, 7)
		End If
		If mblnHumRel Then
			strEntête1 = strEntête1 & " " & AlignerTexteÀDroite(RAP_M_Hum_1(gintLangue), 7)
			strEntête2 = strEntête2 & " " & AlignerTexteÀDroite(RAP_M_Hum_2(gintLangue), 7)
			strEntête3 = strEntête3 & " " & AlignerTexteÀDroite(RAP_M_Pourcentage, 7)
		End If
		If mblnPrécip Then
			strEntête1 = strEntête1 & " " & AlignerTexteÀDroite(RAP_M_Préc(gintLangue), 7)
			strEntête2 = strEntête2 & " " & AlignerTexteÀDroite(RAP_M_mm, 7)
			strEntête3 = strEntête3 & " " & Space(7)
		End If
		If mblnPrécipCum Then
			strEntête1 = strEntête1 & " " & AlignerTexteÀDroite(RAP_M_PrécCum_1(gintLangue), 7)
			strEntête2 = strEntête2 & " " & AlignerTexteÀDroite(RAP_M_PrécCum_2(gintLangue), 7)
			strEntête3 = strEntête3 & " " & AlignerTexteÀDroite(RAP_M_mm, 7)
		End If

		' The title runs from column 20, just past the fixed part and its space, to the end of the
		' label row; with two measure columns the label row is 18+8+8 = 34 characters wide, giving
		' a title width of 34-20+1 = 15.
		intNoColAnnée = intNoColFinEntête1 + 2
		intNoColFinEntête3 = Len(strEntête1)
		intLarMaxTitre = intNoColFinEntête3 - intNoColAnnée + 1
		' With no measure column, which happens when only degree-days are chosen, the width would
		' be 18-20+1 = -1, so a fixed width of 47 is used instead.
		If intLarMaxTitre < 0 Then
			intLarMaxTitre = 47
		End If

		' Mid cuts a longer station name to the title width so it does not run past the dash rule.
		strFillerTitre = Space(intNbreColonnes) & " " & AlignerTexteÀGauche(CStr(ANNÉE_COURANTE), intLarMaxTitre)
		strTitre = Space(intNbreColonnes) & " " & AlignerTexteÀGauche(Mid(nomStation, 1, intLarMaxTitre), intLarMaxTitre)
		strLigneUnité = Space(intNbreColonnes) & " " & New String("-"c, intLarMaxTitre)

		' The trailing vbCrLf plus the newline added by PrintLine leaves one blank line before the
		' data rows.
		PrintLine(mNoFichRapMétéo, strFillerTitre & vbCrLf & strTitre & vbCrLf & strLigneUnité & vbCrLf & _
		strEntête1 & vbCrLf & strEntête2 & vbCrLf & strEntête3 & vbCrLf)
	End Sub
	
	''' <summary>
	''' Formats one buffer row into a line whose columns mirror ÉcrireEntêtesColonnes: a record
	''' dated 5 February at 7h gives "036", "05 02" and "7" before right alignment, then each chosen
	''' measure with one decimal.
	''' </summary>
	Private Sub ÉcrireLigneDonnéesMétéo(ByVal indiceTableau As Integer)
		Dim strLigneData As String
		
        strLigneData = AlignerTexteÀDroite(Format(mTableauRapportMétéo(indiceTableau).dateHeure.DayOfYear, "000"), 4)
        strLigneData = strLigneData & " " & AlignerTexteÀDroite(Format(mTableauRapportMétéo(indiceTableau).dateHeure.Day, "00") & " " & Format(mTableauRapportMétéo(indiceTableau).dateHeure.Month, "00"), 6)
        strLigneData = strLigneData & " " & AlignerTexteÀDroite(CStr(mTableauRapportMétéo(indiceTableau).dateHeure.Hour), 6)
		If mblnTempMin Then
            strLigneData = strLigneData & " " & AlignerTexteÀDroite(Format(mTableauRapportMétéo(indiceTableau).tempMin, "0.0"), 7)
		End If
		If mblnTempMax Then strLigneData = strLigneData & " " & AlignerTexteÀDroite(Format(mTableauRapportMétéo(indiceTableau).tempMax, "0.0"), 7)
		If mblnTempMoy Then strLigneData = strLigneData & " " & AlignerTexteÀDroite(Format(mTableauRapportMétéo(indiceTableau).tempMoy, "0.0"), 7)
		If mblnHumRel Then strLigneData = strLigneData & " " & AlignerTexteÀDroite(Format(mTableauRapportMétéo(indiceTableau).humRel, "0.0"), 7)
		If mblnPrécip Then strLigneData = strLigneData & " " & AlignerTexteÀDroite(Format(mTableauRapportMétéo(indiceTableau).précip, "0.0"), 7)

		' Rows before the cumulation start carry mCODE_VALEUR_NULLE and get seven spaces, keeping
		' the column width unchanged.
		If mblnPrécipCum Then
			If mTableauRapportMétéo(indiceTableau).précipCum <> mCODE_VALEUR_NULLE Then
				strLigneData = strLigneData & " " & AlignerTexteÀDroite(Format(mTableauRapportMétéo(indiceTableau).précipCum, "0.0"), 7)
			Else
				strLigneData = strLigneData & " " & Space(7)
			End If
		End If

		PrintLine(mNoFichRapMétéo, strLigneData)
	End Sub
	
	''' <summary>
	''' Closes a station file opened by OuvrirFichCipra; RapportMétéo calls it only when that open
	''' succeeded.
	''' </summary>
	Private Sub FermerFichCipra(ByVal noFich As Integer)
		FileClose(noFich)
	End Sub
	
	''' <summary>
	''' Closes the report file opened by OuvrirRapportMétéo, after the last station has been
	''' written.
	''' </summary>
	Private Sub FermerRapportMétéo()
		FileClose(mNoFichRapMétéo)
	End Sub
	
	''' <summary>
	''' Adds stations from the selected groups first, then the individually selected stations, using
	''' rows for ANNÉE_COURANTE; returns True only if at least one station was found, and logs each
	''' group or station that has no match.
	''' </summary>
	Private Function InitTabStationsPourRapMétéo() As Boolean
		
        'Initialiser le tableau de stations pour lesquelles il faut produire un rapport.
		
		Dim trouvé As Boolean
		Dim db As Database
		Dim i As Integer
		Dim j As Integer
		Dim strMsg As String
		Dim nbreStations As Integer
		Dim indTab As Integer
        Dim nGroupes As Integer
        Dim nStations As Integer
        Dim nomGroupe As String
        Dim nomStation As String
        Dim rs As Recordset

        ' Clearing first means a second run does not keep stations from the previous one; indTab
        ' is the next free slot and grows by one with each ReDim Preserve.
        mTabStationsPourRapMétéo = Nothing
        indTab = 0
		
		' On either failure the function returns before any query is run.
		If Not VérifierVersionBdCipra() Then
			InitTabStationsPourRapMétéo = False
			Exit Function
		End If
		
		If Not OuvrirBdCipra(db) Then
			InitTabStationsPourRapMétéo = False
			Exit Function
		End If

        ' A Nothing selection array counts as zero entries, so its loop is skipped instead of
        ' calling LBound on Nothing.
        If gstrNomsGroupesStationsMétéoSélectionnés Is Nothing Then
            nGroupes = 0
        Else
            nGroupes = gstrNomsGroupesStationsMétéoSélectionnés.GetLength(0)
        End If
        If gstrNomsStationsMétéoSélectionnées Is Nothing Then
            nStations = 0
        Else
            nStations = gstrNomsStationsMétéoSélectionnées.GetLength(0)
        End If

        If nGroupes > 0 Then

            'Chercher la (ou les) station(s) qui sont dans chaque groupe choisi

            For i = LBound(gstrNomsGroupesStationsMétéoSélectionnés) To UBound(gstrNomsGroupesStationsMétéoSélectionnés)

                nomGroupe = gstrNomsGroupesStationsMétéoSélectionnés(i)

                'Vérifier si le groupe existe dans la BD:
                On Error GoTo ErrorHandler
                ' Only the OpenRecordset calls jump to ErrorHandler; the On Error GoTo 0 right
                ' after means errors elsewhere in the loop go to the caller. DoublerLesApostrophes
                ' is applied to names placed inside the quoted SQL literal.
                rs = db.OpenRecordset("SELECT NomGroupe FROM Groupe WHERE NomGroupe = '" & DoublerLesApostrophes(nomGroupe) & "'", RecordsetTypeEnum.dbOpenSnapshot)
                On Error GoTo 0
                With rs
                    ' An unknown group is logged and skipped; in that case the rs.Close after the
                    ' With blocks closes this first recordset, and otherwise it closes the second
                    ' one.
                    If .BOF And .EOF Then
                        strMsg = ResolveResString(MÀJ_Msg31(gintLangue), New String() {"|1", nomGroupe})
                        ÉcrireTexteDansFichierLog(strMsg)
                        ÉcrireSéparateurMsgDansFichierLog()
                    Else
                        rs.Close()
                        'Chercher toutes les stations météo du groupe et prendre leurs données
                        On Error GoTo ErrorHandler
                        ' Joins group membership, station and file-name tables for this year; a
                        ' station that belongs to several selected groups comes back once per
                        ' group and is kept only the first time.
                        rs = db.OpenRecordset("SELECT NomStation, Latitude, Longitude, Altitude, FuseauHoraire, NomFichDonnéesMétéoBrutes, NomFichDonnéesMétéoCipra, NomFichPrévMétéoBrutes, NomFichPrévMétéoCipra FROM Groupe, StationParGroupe, StationMétéo, NomsFichiersDonnéesMétéo WHERE Groupe.NoGroupe = StationParGroupe.NoGroupe AND StationParGroupe.NoStation = StationMétéo.NoStation AND StationMétéo.NoStation = NomsFichiersDonnéesMétéo.NoStation AND NomGroupe = '" & DoublerLesApostrophes(nomGroupe) & "' AND Année = " & CStr(ANNÉE_COURANTE), RecordsetTypeEnum.dbOpenSnapshot)
                        On Error GoTo 0
                        With rs
                            If .BOF And .EOF Then
                                strMsg = ResolveResString(MÀJ_Msg32(gintLangue), New String() {"|1", CStr(ANNÉE_COURANTE), "|2", nomGroupe})
                                ÉcrireTexteDansFichierLog(strMsg)
                                ÉcrireSéparateurMsgDansFichierLog()
                            Else
                                .MoveFirst()
                                Do While Not .EOF
                                    nomStation = .Fields("NomStation").Value
                                    ' Linear search by name over the stations kept so far, done
                                    ' for each row returned.
                                    If mTabStationsPourRapMétéo Is Nothing Then
                                        trouvé = False
                                    Else
                                        trouvé = False
                                        For j = LBound(mTabStationsPourRapMétéo) To UBound(mTabStationsPourRapMétéo)
                                            If mTabStationsPourRapMétéo(j).nomStation = nomStation Then
                                                trouvé = True
                                                Exit For
                                            End If
                                        Next j
                                    End If
                                    If Not trouvé Then '  C'est la première fois qu'on voit cette station
                                        ReDim Preserve mTabStationsPourRapMétéo(indTab)
                                        mTabStationsPourRapMétéo(indTab).nomStation = .Fields("NomStation").Value
                                        mTabStationsPourRapMétéo(indTab).latitude = .Fields("Latitude").Value
                                        mTabStationsPourRapMétéo(indTab).longitude = .Fields("Longitude").Value
                                        mTabStationsPourRapMétéo(indTab).altitude = .Fields("Altitude").Value
                                        mTabStationsPourRapMétéo(indTab).fuseauHoraire = .Fields("FuseauHoraire").Value
                                        mTabStationsPourRapMétéo(indTab).nomFichMétéoDownloadé = .Fields("NomFichDonnéesMétéoBrutes").Value
                                        mTabStationsPourRapMétéo(indTab).nomFichMétéoCipra = .Fields("NomFichDonnéesMétéoCipra").Value
                                        mTabStationsPourRapMétéo(indTab).nomFichPrévMétéoDownloadé = .Fields("NomFichPrévMétéoBrutes").Value
                                        mTabStationsPourRapMétéo(indTab).nomFichPrévMétéoCipra = .Fields("NomFichPrévMétéoCipra").Value
                                        indTab = indTab + 1
                                    End If
                                    .MoveNext()
                                Loop
                            End If
                        End With
                    End If
                End With
                rs.Close()
            Next i
        End If

        If nStations > 0 Then
            'Chercher les données pour les stations choisies

            For i = LBound(gstrNomsStationsMétéoSélectionnées) To UBound(gstrNomsStationsMétéoSélectionnées)

                nomStation = gstrNomsStationsMétéoSélectionnées(i)

                'Chercher toutes les données pour cette station
                On Error GoTo ErrorHandler
                ' For an individually chosen station only the first row of the result is used; no
                ' loop follows MoveFirst.
                rs = db.OpenRecordset("SELECT NomStation, Latitude, Longitude, Altitude, FuseauHoraire, NomFichDonnéesMétéoBrutes, NomFichDonnéesMétéoCipra, NomFichPrévMétéoBrutes, NomFichPrévMétéoCipra FROM StationMétéo INNER JOIN NomsFichiersDonnéesMétéo ON StationMétéo.NoStation = NomsFichiersDonnéesMétéo.NoStation WHERE NomStation = '" & DoublerLesApostrophes(nomStation) & "' AND Année = " & CStr(ANNÉE_COURANTE), RecordsetTypeEnum.dbOpenSnapshot)
                On Error GoTo 0
                With rs
                    If .BOF And .EOF Then
                        strMsg = ResolveResString(MÀJ_Msg33(gintLangue), New String() {"|1", nomStation, "|2", CStr(ANNÉE_COURANTE)})
                        ÉcrireTexteDansFichierLog(strMsg)
                        ÉcrireSéparateurMsgDansFichierLog()
                    Else
                        .MoveFirst()
                        If mTabStationsPourRapMétéo Is Nothing Then
                            trouvé = False
                        Else
                            trouvé = False
                            For j = LBound(mTabStationsPourRapMétéo) To UBound(mTabStationsPourRapMétéo)
                                ' The test uses the selected name, so a station already added
                                ' through a group is not added again and keeps its position from
                                ' the group pass.
                                If mTabStationsPourRapMétéo(j).nomStation = nomStation Then
                                    trouvé = True
                                    Exit For
                                End If
                            Next j
                        End If
                        If Not trouvé Then '  C'est la première fois qu'on voit cette station
                            ReDim Preserve mTabStationsPourRapMétéo(indTab)
                            mTabStationsPourRapMétéo(indTab).nomStation = .Fields("NomStation").Value
                            mTabStationsPourRapMétéo(indTab).latitude = .Fields("Latitude").Value
                            mTabStationsPourRapMétéo(indTab).longitude = .Fields("Longitude").Value
                            mTabStationsPourRapMétéo(indTab).altitude = .Fields("Altitude").Value
                            mTabStationsPourRapMétéo(indTab).fuseauHoraire = .Fields("FuseauHoraire").Value
                            mTabStationsPourRapMétéo(indTab).nomFichMétéoDownloadé = .Fields("NomFichDonnéesMétéoBrutes").Value
                            mTabStationsPourRapMétéo(indTab).nomFichMétéoCipra = .Fields("NomFichDonnéesMétéoCipra").Value
                            mTabStationsPourRapMétéo(indTab).nomFichPrévMétéoDownloadé = .Fields("NomFichPrévMétéoBrutes").Value
                            mTabStationsPourRapMétéo(indTab).nomFichPrévMétéoCipra = .Fields("NomFichPrévMétéoCipra").Value
                            indTab = indTab + 1
                        End If
                    End If
                End With
                rs.Close()
            Next i
        End If

		
		FermerBdCipra(db)
		
		' A Nothing table means no group or station matched for this year, which is logged and
		' returned as failure.
		If mTabStationsPourRapMétéo Is Nothing Then
			nbreStations = 0
		Else
			nbreStations = mTabStationsPourRapMétéo.GetLength(0)
		End If
		If nbreStations > 0 Then
			' C'est bon!!
			InitTabStationsPourRapMétéo = True
            Exit Function
		Else
			' Pas de station trouvée dans la bd...
			strMsg = ResolveResString(MÀJ_Msg34(gintLangue), New String() {"|1", CStr(ANNÉE_COURANTE)})
			ÉcrireTexteDansFichierLog(strMsg)
			ÉcrireSéparateurMsgDansFichierLog()
            InitTabStationsPourRapMétéo = False
            Exit Function
		End If
			
' Reached only through the On Error jumps, since both branches before it exit; it logs the error
' number and text, closes the database and returns False.
ErrorHandler: 
        strMsg = MSG_ERREUR(gintLangue) & vbCrLf & ResolveResString(MSG_ERREUR_NO(gintLangue), New String() {"|1", CStr(Err.Number)}) & vbCrLf & Err.Description
		ÉcrireTexteDansFichierLog(strMsg)
		ÉcrireSéparateurMsgDansFichierLog()
        FermerBdCipra(db)
        InitTabStationsPourRapMétéo = False
    End Function
	
	''' <summary>
	''' Runs one report: refreshes the progress form, checks that at least one of the eight data
	''' choices is set, builds the station list, opens the report file and writes each station's
	''' section in turn, closing the file at the end.
	''' </summary>
	Public Sub MainRapportMétéo()
		
		Dim pathEtNomFichRapMétéo As String
		Dim i As Integer
		Dim strMsg As String
		Dim procedureOK As Boolean
		Dim nombreDeStations As Integer
		Dim indexStation As Integer
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		gFormExécutionAutomatique.Label1.Text = PRODUCTION_RAPPORT_MÉTÉO(gintLangue)
		gFormExécutionAutomatique.ProgressBar1.Value = 0
		gFormExécutionAutomatique.Label2.Text = ""
		' DoEvents and Refresh let the form repaint before the long work starts, and the wait
		' cursor is set again after the messages are pumped.
		System.Windows.Forms.Application.DoEvents()
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		gFormExécutionAutomatique.Refresh()
		
		strMsg = PRODUCTION_RAPPORT_MÉTÉO(gintLangue)
		ÉcrireTexteDansFichierLog(strMsg)
		ÉcrireSéparateurMsgDansFichierLog()
		
		pathEtNomFichRapMétéo = gstrPathEtNomFichRapportMétéo
		' With none of the eight choices set there is nothing to report; the reason is logged and
		' the run ends before the database or any file is opened.
		If Not gblnDonnéeMétéo1 And Not gblnDonnéeMétéo2 And Not gblnDonnéeMétéo3 And Not gblnDonnéeMétéo4 And Not gblnDonnéeMétéo5 And Not gblnDonnéeMétéo6 And Not gblnDonnéeMétéo7 And Not gblnDonnéeMétéo8 Then
			strMsg = RAPPORT_MÉTÉO_Msg2(gintLangue)
			ÉcrireTexteDansFichierLog(strMsg)
			ÉcrireSéparateurMsgDansFichierLog()
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			Exit Sub
		End If
		
		mblnTempMin = gblnDonnéeMétéo1
		mblnTempMax = gblnDonnéeMétéo2
		mblnTempMoy = gblnDonnéeMétéo3
		mblnHumRel = gblnDonnéeMétéo4
		mblnPrécip = gblnDonnéeMétéo5
		mblnPrécipCum = gblnDonnéeMétéo6
		mblnDjCumBase5 = gblnDonnéeMétéo7
		mblnDjCumBase10 = gblnDonnéeMétéo8
		
		' These must follow the flag copies above, since the three functions read those flags.
		mblnChoisiDonnéesÀCumuler = ChoisiDonnéesÀCumuler()
		mblnChoisiDonnéesPrécipÀCumuler = ChoisiDonnéesPrécipÀCumuler()
		mblnChoisiDonnéesDJÀCumuler = ChoisiDonnéesDJÀCumuler()
		
		
		' On False the station list may be Nothing, so the run stops here; on True the array has
		' at least one entry, which the Length call below relies on.
		procedureOK = InitTabStationsPourRapMétéo()
		If Not procedureOK Then
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			Exit Sub
		End If

		nombreDeStations = mTabStationsPourRapMétéo.Length
		
		' Output mode replaces any earlier report at this path; if the open fails, nothing is
		' written and only the cursor is restored.
		procedureOK = OuvrirRapportMétéo(pathEtNomFichRapMétéo)
		If procedureOK Then
			' Report title with the system date-time and the year; the trailing vbCrLf adds a
			' blank line.
			PrintLine(mNoFichRapMétéo, DateHeureDuSystème() & Space(4) & RAP_M_HOR_TITRE(gintLangue) & " " & CStr(ANNÉE_COURANTE) & vbCrLf)
			
			' The cumulation start date and hour are printed once for the whole report, and only
			' when cumulated precipitation is chosen.
			If mblnChoisiDonnéesPrécipÀCumuler Then PrintLine(mNoFichRapMétéo, ResolveResString(RAP_M_DateDébutCumul(gintLangue), New String() {"|1", LaDateJourMoisAnnéeAuLong(mDateHeureDébutCumulPrécip), "|2", CStr(mDateHeureDébutCumulPrécip.Hour)}) & vbCrLf)
			
			indexStation = 0
			gFormExécutionAutomatique.ProgressBar1.Minimum = 0
			gFormExécutionAutomatique.ProgressBar1.Maximum = nombreDeStations
            ' The bar runs from 1 to nombreDeStations, matching its Maximum; a station whose file
            ' cannot be used still moves the bar but writes nothing to the report.
            For i = 0 To nombreDeStations - 1
                indexStation = indexStation + 1
                gFormExécutionAutomatique.ProgressBar1.Value = indexStation
                gFormExécutionAutomatique.Label2.Text = mTabStationsPourRapMétéo(i).nomStation & "..."
                System.Windows.Forms.Application.DoEvents()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                gFormExécutionAutomatique.Refresh()
                strMsg = mTabStationsPourRapMétéo(i).nomStation & "..."
                ÉcrireTexteDansFichierLog(strMsg)
                ÉcrireSéparateurMsgDansFichierLog()
                RapportMétéo(i, pathEtNomFichRapMétéo)
            Next i
			
			FermerRapportMétéo()
		End If
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
	End Sub
	
	''' <summary>
	''' Opens the station's Cipra file under gstrDossierAnnée for random access and checks that it
	''' is not empty, passes VérifierVersionFichCip and has a header for ANNÉE_COURANTE. Returns
	''' True with the file left open for the caller to close; each failure is logged and closes the
	''' file before returning False.
	''' </summary>
	Private Function OuvrirFichCipra(ByVal i As Integer, ByVal noFichCip As Integer) As Boolean

		Dim pathEtNomFichier As String
		Dim strMsg As String
		Dim enrFichierCipra As enrFichMétéoCipra
		Dim enrEntête As enrEntêteFichMétéoCipra
		
		pathEtNomFichier = IO.Path.Combine(gstrDossierAnnée, mTabStationsPourRapMétéo(i).nomFichMétéoCipra)
		On Error GoTo ErrorHandler
		' OpenShare.LockWrite lets other processes read the file but not write to it while it is
		' open here.
		FileOpen(noFichCip, pathEtNomFichier, OpenMode.Random, OpenAccess.Read, OpenShare.LockWrite, Len(enrFichierCipra))
		On Error GoTo 0
		If LOF(noFichCip) = 0 Then
			strMsg = pathEtNomFichier & ResolveResString(NOM_STATION_PARENTHÈSES_Msg1(gintLangue), New String() {"|1", mTabStationsPourRapMétéo(i).nomStation}) & vbCrLf & FICH_VIDE_Msg2(gintLangue)
			ÉcrireTexteDansFichierLog(strMsg)
			ÉcrireSéparateurMsgDansFichierLog()
			FileClose(noFichCip)
			OuvrirFichCipra = False
			Exit Function
		End If

		If Not VérifierVersionFichCip(noFichCip) Then
			strMsg = MSG_ERREUR(gintLangue) & vbCrLf & pathEtNomFichier & vbCrLf & MSG_FORMAT_FICHIER_INCORRECT(gintLangue)
			ÉcrireTexteDansFichierLog(strMsg)
			ÉcrireSéparateurMsgDansFichierLog()
			FileClose(noFichCip)
			OuvrirFichCipra = False
			Exit Function
		End If

		' Record 1 holds the header; data records start at record 2, which RapportMétéo relies on.
		FileGet(noFichCip, enrEntête, 1)
		If enrEntête.année <> ANNÉE_COURANTE Then
			strMsg = MSG_ERREUR(gintLangue) & vbCrLf & pathEtNomFichier & vbCrLf & ResolveResString(FICH_NE_CONTIENT_PAS_LA_BONNE_ANNÉE_Msg2(gintLangue), New String() {"|1", CStr(enrEntête.année), "|2", gstrDossierAnnée})
			ÉcrireTexteDansFichierLog(strMsg)
			ÉcrireSéparateurMsgDansFichierLog()
			FileClose(noFichCip)
			OuvrirFichCipra = False
			Exit Function
		End If
		
		OuvrirFichCipra = True
		Exit Function
		
ErrorHandler: 
        ' Error 70 gets its own message naming the file; any other error is logged with its number
        ' and description.
        If Err.Number = 70 Then
            strMsg = MSG_ERREUR(gintLangue) & vbCrLf & pathEtNomFichier & vbCrLf & ERR_FICHIER_Msg8(gintLangue)
            ÉcrireTexteDansFichierLog(strMsg)
            ÉcrireSéparateurMsgDansFichierLog()
        Else
            strMsg = MSG_ERREUR(gintLangue) & vbCrLf & ResolveResString(MSG_ERREUR_NO(gintLangue), New String() {"|1", CStr(Err.Number)}) & vbCrLf & Err.Description
            ÉcrireTexteDansFichierLog(strMsg)
            ÉcrireSéparateurMsgDansFichierLog()
        End If
        FileClose(noFichCip)
        OuvrirFichCipra = False
        Exit Function
    End Function
	
	''' <summary>
	''' Takes a free file number into mNoFichRapMétéo and opens the report for output; On Error
	''' Resume Next lets the Select read Err.Number, where 0 means success and 70, 75 and other
	''' codes each get their own log message.
	''' </summary>
	Private Function OuvrirRapportMétéo(ByVal pathEtNomFichRapMétéo As String) As Boolean
		Dim strMsg As String
		
		mNoFichRapMétéo = FreeFile()
		
		On Error Resume Next
		
		FileOpen(mNoFichRapMétéo, pathEtNomFichRapMétéo, OpenMode.Output, OpenAccess.Default, OpenShare.LockReadWrite, -1)
		
		Select Case Err.Number
			Case 0
				OuvrirRapportMétéo = True
			Case 70
				strMsg = MSG_ERREUR(gintLangue) & vbCrLf & pathEtNomFichRapMétéo & vbCrLf & ERR_FICHIER_Msg8(gintLangue)
				ÉcrireTexteDansFichierLog(strMsg)
				ÉcrireSéparateurMsgDansFichierLog()
				OuvrirRapportMétéo = False
			Case 75
				strMsg = MSG_ERREUR(gintLangue) & vbCrLf & pathEtNomFichRapMétéo & vbCrLf & ERR_FICHIER_Msg9(gintLangue)
				ÉcrireTexteDansFichierLog(strMsg)
				ÉcrireSéparateurMsgDansFichierLog()
                OuvrirRapportMétéo = False
            Case Else
                strMsg = MSG_ERREUR(gintLangue) & vbCrLf & ResolveResString(MSG_ERREUR_NO(gintLangue), New String() {"|1", CStr(Err.Number)}) & vbCrLf & Err.Description
                ÉcrireTexteDansFichierLog(strMsg)
                ÉcrireSéparateurMsgDansFichierLog()
                OuvrirRapportMétéo = False
        End Select
		On Error GoTo 0
	End Function
	
	''' <summary>
	''' Writes one station's section: loads enough records to cover the last 48 rows and any
	''' cumulation start, fills cumulated precipitation per row and the degree-day totals, then
	''' prints the header, the last 48 rows and the totals. A station whose file fails
	''' OuvrirFichCipra gets no section.
	''' </summary>
	Private Sub RapportMétéo(ByVal noStation As Integer, ByVal pathEtNomFich As String)
		'Séparer en jours:
		Dim fichierOuvert As Boolean
		Dim donnéesMétéoTrouvées As Boolean
		Dim fichierCipra As Boolean
		Dim enrEntête As enrEntêteFichMétéoCipra
		Dim i As Integer
		Dim k As Integer
		Dim lngNoRecDébut As Long
		Dim recCIP As enrFichMétéoCipra
		Dim nbreEnrFichMétéo As Long
		Dim noRec As Long
		Dim lngNoRecDébutCumul As Long
		Dim strLigneData As String
		Dim noFichCip As Integer
        Dim nomStation As String
        Dim indiceDébutCumulDj As Integer
        Dim dj5 As Single
        Dim dj10 As Single
        Dim clsDegrésJours As AAC_DegresJours.clsDegrésJours
        Dim BaseDegresEnC As Integer
        Dim LatitudeEnDegresEnC As Single
        Dim T1 As Single
        Dim T2 As Single
        Dim cumul As Single
        Dim période As Integer
        Dim lngNbreEnrFichLus As Long

		mTableauRapportMétéo = Nothing '  vider le tableau temporaire
		
		noFichCip = FreeFile()
		fichierCipra = OuvrirFichCipra(noStation, noFichCip)
		If fichierCipra Then
			fichierOuvert = True
		Else
			fichierOuvert = False
		End If

		If fichierCipra Then
            ' Dividing LOF by the record length counts the header record too, so the result is
            ' also the number of the last record; a 100-record file gives 100.
            lngNbreEnrFichLus = LOF(noFichCip) \ Len(recCIP)

            ' Starting 47 records before the last gives 48 data records: with 100 records, reading
            ' starts at record 53. Shorter files start at record 2, the first one after the
            ' header.
            lngNoRecDébut = lngNbreEnrFichLus - 48 + 1 '  Il faut toujours avoir assez de recs (lignes) pour couvrir 48 heures
            If lngNoRecDébut <= 1 Then
                lngNoRecDébut = 2
            End If
			
			If mblnChoisiDonnéesÀCumuler Then
				If mblnChoisiDonnéesPrécipÀCumuler Then
					noRec = 1
					FileGet(noFichCip, enrEntête, noRec)
                    ' Record 2 matches the header's dateHeureDébut and each later record is one
                    ' hour on, so a start hour maps to its hour offset plus 2; a start 10 hours
                    ' after the file start gives record 12.
                    lngNoRecDébutCumul = DateDiff("h", enrEntête.dateHeureDébut, mDateHeureDébutCumulPrécip) + 2
                    ' The start only moves earlier, and only when the cumulation hour lies inside
                    ' the file; an hour before the file start gives a value below 2 and is
                    ' ignored.
                    If lngNoRecDébutCumul >= 2 And lngNoRecDébutCumul < lngNoRecDébut Then
                        lngNoRecDébut = lngNoRecDébutCumul
                    End If
                End If
                If mblnChoisiDonnéesDJÀCumuler Then
                    noRec = 1
                    FileGet(noFichCip, enrEntête, noRec)
                    lngNoRecDébutCumul = DateDiff("h", enrEntête.dateHeureDébut, mDateHeureDébutCumulDJ) + 2
                    If lngNoRecDébutCumul >= 2 And lngNoRecDébutCumul < lngNoRecDébut Then
                        lngNoRecDébut = lngNoRecDébutCumul
                    End If
                End If
            End If

            ' Reading records 12 to 100 gives 89 rows, indices 0 to 88. A file holding only its
            ' header gives 0 rows and an array with upper bound -1, so every loop below runs zero
            ' times.
            nbreEnrFichMétéo = lngNbreEnrFichLus - lngNoRecDébut + 1
            ReDim mTableauRapportMétéo(nbreEnrFichMétéo - 1)
			
			i = 0
            For noRec = lngNoRecDébut To lngNbreEnrFichLus
                FileGet(noFichCip, recCIP, noRec)
                mTableauRapportMétéo(i).dateHeure = recCIP.dateHeure
                mTableauRapportMétéo(i).tempMin = recCIP.températureMinAir
                mTableauRapportMétéo(i).tempMax = recCIP.températureMaxAir
                mTableauRapportMétéo(i).tempMoy = recCIP.températureMoyAir
                mTableauRapportMétéo(i).humRel = recCIP.humiditéRelative
                mTableauRapportMétéo(i).précip = recCIP.précipitations
                i = i + 1
            Next noRec

            If mblnChoisiDonnéesÀCumuler Then
                If mblnChoisiDonnéesPrécipÀCumuler Then
                    donnéesMétéoTrouvées = False
                    For i = LBound(mTableauRapportMétéo) To UBound(mTableauRapportMétéo)
                        ' The match is on the exact date and hour, so a cumulation start outside
                        ' the rows read leaves every précipCum at mCODE_VALEUR_NULLE and the
                        ' column blank.
                        If mTableauRapportMétéo(i).dateHeure = mDateHeureDébutCumulPrécip Then
                            donnéesMétéoTrouvées = True
                            indiceDébutCumulDj = i
                            Exit For
                        End If
                    Next i
                    If donnéesMétéoTrouvées Then
                        cumul = 0
                        For i = LBound(mTableauRapportMétéo) To indiceDébutCumulDj - 1 ' On ne peut pas cumuler la précip pour les lignes précédant   mDateHeureDébutCumulPrécip
                            mTableauRapportMétéo(i).précipCum = mCODE_VALEUR_NULLE
                        Next i
                        ' Running sum from the start row: hourly values 1.0, 0.5 and 2.0 give 1.0,
                        ' 1.5 and 3.5.
                        For i = indiceDébutCumulDj To UBound(mTableauRapportMétéo)
                            cumul = cumul + mTableauRapportMétéo(i).précip
                            mTableauRapportMétéo(i).précipCum = cumul
                        Next i
                    Else
                        For i = LBound(mTableauRapportMétéo) To UBound(mTableauRapportMétéo)
                            mTableauRapportMétéo(i).précipCum = mCODE_VALEUR_NULLE
                        Next i
                    End If
                End If

                If mblnChoisiDonnéesDJÀCumuler Then
                    donnéesMétéoTrouvées = False
                    For i = LBound(mTableauRapportMétéo) To UBound(mTableauRapportMétéo)
                        ' The same exact-hour search is done for the degree-day start; its result
                        ' is shared by the base 5 and base 10 totals.
                        If mTableauRapportMétéo(i).dateHeure = mDateHeureDébutCumulDJ Then
                            donnéesMétéoTrouvées = True
                            indiceDébutCumulDj = i
                            Exit For
                        End If
                    Next i
                    If mblnDjCumBase5 Then
                        If donnéesMétéoTrouvées Then
                            clsDegrésJours = New AAC_DegresJours.clsDegrésJoursClass
                            BaseDegresEnC = 5
                            LatitudeEnDegresEnC = 40
                            cumul = 0
                            i = indiceDébutCumulDj
                            ' Rows from the start are taken in blocks of 24; T1 and T2 start at
                            ' -99 and 99 so the first row sets both, and each full block adds one
                            ' DegrésJoursStandardSimple result for its highest tempMax and lowest
                            ' tempMin. Exit Do leaves as soon as rows run out, so a last block
                            ' shorter than 24 rows adds nothing: 50 rows from the start give two
                            ' blocks, and rows 48 and 49 are not counted.
                            Do While i <= UBound(mTableauRapportMétéo)
                                T1 = -99 ' On va chercher la température max et la temp min des 24 prochaines heures
                                T2 = 99
                                For période = 1 To 24
                                    If i > UBound(mTableauRapportMétéo) Then Exit Do
                                    If mTableauRapportMétéo(i).tempMax > T1 Then T1 = mTableauRapportMétéo(i).tempMax
                                    If mTableauRapportMétéo(i).tempMin < T2 Then T2 = mTableauRapportMétéo(i).tempMin
                                    i = i + 1
                                Next période
                                cumul = cumul + clsDegrésJours.DegrésJoursStandardSimple(T1, T2, BaseDegresEnC, LatitudeEnDegresEnC)
                            Loop
                            dj5 = cumul
                        Else
                            dj5 = mCODE_VALEUR_NULLE
                        End If
                    End If
                    ' Same block sum at base 10 with a new instance; the latitude passed is the
                    ' same fixed 40 used at base 5.
                    If mblnDjCumBase10 Then
                        If donnéesMétéoTrouvées Then
                            clsDegrésJours = New AAC_DegresJours.clsDegrésJoursClass
                            BaseDegresEnC = 10
                            LatitudeEnDegresEnC = 40
                            cumul = 0
                            i = indiceDébutCumulDj
                            Do While i <= UBound(mTableauRapportMétéo)
                                T1 = -99 ' On va chercher la température max et la temp min des 24 prochaines heures
                                T2 = 99
                                For période = 1 To 24
                                    If i > UBound(mTableauRapportMétéo) Then Exit Do
                                    If mTableauRapportMétéo(i).tempMax > T1 Then T1 = mTableauRapportMétéo(i).tempMax
                                    If mTableauRapportMétéo(i).tempMin < T2 Then T2 = mTableauRapportMétéo(i).tempMin
                                    i = i + 1
                                Next période
                                cumul = cumul + clsDegrésJours.DegrésJoursStandardSimple(T1, T2, BaseDegresEnC, LatitudeEnDegresEnC)
                            Loop
                            dj10 = cumul
                        Else
                            dj10 = mCODE_VALEUR_NULLE
                        End If
                    End If
                End If

            End If

            ' The header uses this station's name and is written before the rows whatever their
            ' number.
            nomStation = mTabStationsPourRapMétéo(noStation).nomStation
            ÉcrireEntêtesColonnes(nomStation)

            ' Prints the last 48 rows: with upper bound 88, k is 41 and rows 41 to 88 are written.
            ' Earlier rows read only for cumulation are not listed, but their precipitation is
            ' already inside the printed cumulated values.
            k = UBound(mTableauRapportMétéo) - 48 + 1
            If k < LBound(mTableauRapportMétéo) Then
                k = LBound(mTableauRapportMétéo)
            End If
            For i = k To UBound(mTableauRapportMétéo)
                ÉcrireLigneDonnéesMétéo(i)
            Next i

            ' A blank line separates the rows from the totals; a total equal to mCODE_VALEUR_NULLE
            ' prints the label with no number.
            If mblnChoisiDonnéesDJÀCumuler Then
                PrintLine(mNoFichRapMétéo)
                If mblnDjCumBase5 Then
                    BaseDegresEnC = 5
                    If dj5 <> mCODE_VALEUR_NULLE Then
                        strLigneData = ResolveResString(RAP_M_DegrésJoursCumulé(gintLangue), New String() {"|1", CStr(BaseDegresEnC)}) & Format(dj5, "0.0") & " " & RAP_O_DegrésJoursAbrégé(gintLangue)
                    Else
						strLigneData = ResolveResString(RAP_M_DegrésJoursCumulé(gintLangue), New String() {"|1", CStr(BaseDegresEnC)})
					End If
					PrintLine(mNoFichRapMétéo, strLigneData)
				End If
				If mblnDjCumBase10 Then
					BaseDegresEnC = 10
					If dj10 <> mCODE_VALEUR_NULLE Then
                        strLigneData = ResolveResString(RAP_M_DegrésJoursCumulé(gintLangue), New String() {"|1", CStr(BaseDegresEnC)}) & Format(dj10, "0.0") & " " & RAP_O_DegrésJoursAbrégé(gintLangue)
					Else
                        strLigneData = ResolveResString(RAP_M_DegrésJoursCumulé(gintLangue), New String() {"|1", CStr(BaseDegresEnC)})
					End If
					PrintLine(mNoFichRapMétéo, strLigneData)
				End If
			End If
			
			' Two blank lines separate this station's section from the next one.
			PrintLine(mNoFichRapMétéo)
			PrintLine(mNoFichRapMétéo)
		End If
		
		' fichierOuvert always equals fichierCipra, so the station file is closed only when
		' OuvrirFichCipra left it open.
		If fichierOuvert Then
			FermerFichCipra(noFichCip)
		End If
		
		' Vider le tableau temporaire
		mTableauRapportMétéo = Nothing
	End Sub
End Module
