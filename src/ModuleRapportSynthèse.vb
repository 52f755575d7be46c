''' <summary>
''' Builds the yearly summary report for apple organisms by running each selected model on each
''' station's weather and printing one section per organism. MainRapportSynthèse collects the
''' selected organisms, builds the station list once with InitTabStationsPourRapSynthèse, and opens
''' the report with its header through OuvrirRapportSynthèse. For each organism it calls
''' MainGraphEtRapport, which calls a Calculer function and then the matching Rapport routine. Each
''' Calculer function writes fixed-length records to one random-access temp file per station, keeps
''' only the stations with output, and registers each kept file in colFichiersTmpNiveauGlobal in the
''' same order as the rebuilt gTabStationsMétéoChoisies. The Rapport routine reads file i for
''' station i, prints its section to the shared report number, and then closes and deletes every
''' registered file. The report is closed once, after the last organism.
''' </summary>
Module ModuleRapportSynthèse

    ''' <summary>
    ''' These values are only compared in memory. The order of the Adds in MainRapportSynthèse, not
    ''' the order here, sets the order of the report.
    ''' </summary>
    Private Enum EnumOrganisme
        ''' <summary>
        ''' Value 0, which is also the default of gintOrganisme. MainRapportSynthèse never adds it
        ''' to the organism list, and neither MainGraphEtRapport nor CalculerInsecteDjOuPhénoDj has
        ''' a case for it, so it never reaches a model. NomOrganisme maps it to "ERREUR".
        ''' </summary>
        gintAUCUN_ORGANISME
        gintPOMMIER_CARPO
        gintPOMMIER_CHARANPRUNE
        gintPOMMIER_HOPLOCAMPE
        gintPOMMIER_MINEUSEMARB
        gintPOMMIER_MOUCHE
        gintPOMMIER_NOCTUELLEFRUITVERT
        gintPOMMIER_PUNAISETER
        gintPOMMIER_SÉSIECORNOUILLER
        gintPOMMIER_TÉTRAROU
        gintPOMMIER_TORDBANDESOBL
        gintPOMMIER_TORDBANDESROU
        gintPOMMIER_TORD
        gintPOMMIER_TORD_ORIENT_PÊCHER_MICH
        gintPOMMIER_TAV_MILLS
        gintPOMMIER_TAV_STARNAUD
        gintPOMMIER_TAV_AAC_IRDA
        gintPOMMIER_MCINTOSH_PHÉNO_DJ
        gintPOMMIER_BRUNISSEMENT
    End Enum

    ''' <summary>
    ''' Only gintPOMMIER is ever assigned, at the start of MainRapportSynthèse. Its name is printed
    ''' before the organism name in every section heading, and NomCulture maps any other value,
    ''' including gintAUCUNE_CULTURE, to "ERREUR".
    ''' </summary>
    Private Enum EnumCulture
        gintAUCUNE_CULTURE
        gintPOMMIER
    End Enum

    ''' <summary>
    ''' Members are numbered from 0 in declaration order. MainGraphEtRapport sets a variable of this
    ''' type straight from a model class's MéthodeDegJour and passes it to
    ''' RapportSynthèseInsecteDjOuPhénoDj, so reordering or inserting members changes which number
    ''' each name stands for.
    ''' </summary>
    Private Enum EnumMéthodeCumulThermique
        intAucun
        intDJ_STANDARD_SIMPLE
        intDJ_STANDARD_DOUBLE
        intDJ_TRIANGLE_SIMPLE
        intDJ_TRIANGLE_DOUBLE
        intDJ_SINUS_SIMPLE
        intDJ_SINUS_DOUBLE
        intDJ_MOYENNE_24_HEURES
        intUNITÉS_THERM_MAÏS
    End Enum


    ''' <summary>
    ''' Set once per run in MainRapportSynthèse. It is read only through NomCulture, when a Rapport
    ''' routine prints the heading of its section.
    ''' </summary>
    Private gintCulture As EnumCulture
    ''' <summary>
    ''' Must hold the current organism before MainGraphEtRapport is called. It picks the branch
    ''' there and in CalculerInsecteDjOuPhénoDj, and NomOrganisme turns it into the section heading.
    ''' The organism loop in MainRapportSynthèse assigns it on each pass.
    ''' </summary>
    Private gintOrganisme As EnumOrganisme

    ''' <summary>
    ''' The full station list, built once per run and copied into gTabStationsMétéoChoisies before
    ''' each organism.
    ''' </summary>
    Private mTabStationsPourRapSynthèse() As stationMétéo
    ''' <summary>
    ''' Printed after the report header and again at the end of every organism section, whether or
    ''' not that section had data.
    ''' </summary>
    Private Const LIGNE_SÉPARATION As String = "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -"

    ''' <summary>
    ''' Shared by all report routines. It is valid only between OuvrirRapportSynthèse and
    ''' FermerRapportSynthèse.
    ''' </summary>
    Private noFichRapSynthèse As Integer

    ''' <summary>
    ''' Used both to write and to split every colFichiersTmpNiveauGlobal entry. Changing it would
    ''' require that the new character never appears in the number text produced by CStr.
    ''' </summary>
    Private Const CARACTÈRE_SÉPARATEUR As String = " "

    ''' <summary>
    ''' When a model gives a single threshold per stade, valeurMin equals valeurMax and the stade
    ''' prints as one value. Otherwise it prints as a range.
    ''' </summary>
    Private Structure stadeOrganisme
        ''' <summary>
        ''' Printed trimmed and cut to 32 characters in the label column of section 1 of the
        ''' degree-day report.
        ''' </summary>
        Public nom As String
        ''' <summary>
        ''' Only valeurMin decides when a stade is reached. valeurMax matters only for the printed
        ''' label, where a value different from valeurMin turns "(x DJ)" into "(x-y DJ)".
        ''' </summary>
        Public valeurMin As Single : Public valeurMax As Single
    End Structure

    ''' <summary>
    ''' VBFixedString(1) keeps the code at one character, so every record has the same length.
    ''' Record-number access and the record count taken from the file length both depend on that.
    ''' </summary>
    Private Structure enrInsecteDjOuPhénologieFichTmp
        ''' <summary>
        ''' One letter per row, copied from the code array of the input rows. CodeDonnéeRapport
        ''' turns it into the marker printed beside each value. Section 2 also scans it for "P" and
        ''' "N" to set its window.
        ''' </summary>
        <VBFixedString(1)> Dim codeDonnée As String
        ''' <summary>
        ''' A day, not an hour, because these records come from the daily TabQuot arrays. Section 2
        ''' of the report steps through these dates one calendar day at a time.
        ''' </summary>
        Dim laDate As Date
        ''' <summary>
        ''' The model's daily output. Section 1 of the report treats it as a running total compared
        ''' against each stade threshold, and section 2 prints it with one decimal.
        ''' </summary>
        Dim valeurY As Single
    End Structure

    ''' <summary>
    ''' Same field layout as the degree-day record, but a separate type. Len of this type sizes the
    ''' browning temp file, so a field added here changes the record size that both
    ''' CalculerPommierBrunis and RapportSynthèsePommierBrunis use.
    ''' </summary>
    Private Structure enrPommierBrunisFichTmp
        <VBFixedString(1)> Dim codeDonnée As String
        Dim laDate As Date
        Dim valeurY As Single
    End Structure

    ''' <summary>
    ''' One record per hour. The report sums valeurY and sngIndicePonte over runs of hours where
    ''' valeurY is at least 85 and then prints their means.
    ''' </summary>
    Private Structure enrPommierCharanPruneFichTmp
        <VBFixedString(1)> Dim codeDonnée As String
        ''' <summary>
        ''' Date and hour, since these records come from the hourly TabHoraire arrays. The report
        ''' prints the day, month and hour of a run's first and last records.
        ''' </summary>
        Dim dateHeure As Date
        Dim valeurY As Single
        Dim sngIndicePonte As Single
    End Structure

    ''' <summary>
    ''' CalculerPommierTavStArnaud fills valeurYPrévSansPluie with the same value as valeurY, and
    ''' the report prints only valeurY.
    ''' </summary>
    Private Structure enrPommierArnaudFichTmp
        <VBFixedString(1)> Dim codeDonnée As String
        Dim laDate As Date
        Dim valeurY As Single
        Dim valeurYPrévSansPluie As Single
    End Structure

    ''' <summary>
    ''' Holds one hourly weather row together with the infection details the model gives for that
    ''' hour. Consecutive records of one infection share dateHeureMinuteDébutInfection, and the
    ''' report groups records by that field.
    ''' </summary>
    Private Structure enrPommierTavAacIrdaRapSyntFichTmp
        <VBFixedString(1)> Dim codeDonnée As String
        Dim dateHeure As Date
        Dim tempMoy As Single
        Dim humRel As Single
        Dim précip As Single
        Dim vitesseVent As Single
        Dim mouilFeuilIndiceRelatif As Single
        ''' <summary>
        ''' Stored as Integer and printed with the "0" format, while the other weather fields print
        ''' with "0.0".
        ''' </summary>
        Dim mouilFeuilNbMinutes As Integer
        ''' <summary>
        ''' Holds 1899-12-30 on hours with no infection. The report compares against that date to
        ''' tell the two cases apart.
        ''' </summary>
        Dim dateHeureMinuteDébutInfection As Date
        Dim nbHeureMouillureInfection As Single
        Dim tempMoyInfection As Single
        Dim précipTotInfection As Single
        ''' <summary>
        ''' The report prints this value under a severity label only when it is at least 1, and
        ''' prints it with one decimal in the hourly detail table.
        ''' </summary>
        Dim valeurInfection As Single
    End Structure

    ''' <summary>
    ''' One record per infection period, not per hour. The Integer fields receive values from Short
    ''' arrays returned by the model.
    ''' </summary>
    Private Structure enrPommierMillsRapSyntFichTmp
        <VBFixedString(1)> Dim codeDonnée As String
        Dim dateHeureDébutInfection As Date
        Dim nbHeureMouillure As Integer
        Dim tempMoy As Single
        Dim précipTot As Single
        Dim valeurInfection As Integer
    End Structure

    ''' <summary>
    ''' The report cells hold text so that "" can mark a day with no record. The code field holds
    ''' the marker printed beside the value.
    ''' </summary>
    Private Structure typeTableauDJSection2
        ''' <summary>
        ''' Filled from the temp record's one-letter code through CodeDonnéeRapport, then
        ''' right-aligned in a two-character column after the value.
        ''' </summary>
        <VBFixedString(1)> Dim codeDonnéeDansRapport As String
        Dim strDegJour As String
    End Structure

    ''' <summary>
    ''' Holds the date on which a station reached a stade. A cell that no record reached keeps the
    ''' default Date, and the print loop treats that as blank.
    ''' </summary>
    Private Structure typeTableauJJSection1
        <VBFixedString(1)> Dim codeDonnéeDansRapport As String
        Dim laDate As Date
    End Structure

    ''' <summary>
    ''' Same convention as the degree-day section 2 cells, used for the St-Arnaud daily table: ""
    ''' marks a day with no record.
    ''' </summary>
    Private Structure typeTableauAsquesVides
        <VBFixedString(1)> Dim codeDonnéeDansRapport As String
        Dim strAsquesVides As String
    End Structure

    ''' <summary>
    ''' Same convention again, used for the browning daily table.
    ''' </summary>
    Private Structure typeTableauBrunisVas
        <VBFixedString(1)> Dim codeDonnéeDansRapport As String
        Dim strBrunisVas As String
    End Structure

    ''' <summary>
    ''' Set once per run from the ini file. It decides both the normals legend and the normals input
    ''' of the models that accept it.
    ''' </summary>
    Private NORMALES_MÉTÉO As Boolean

    ''' <summary>
    ''' Holds one entry per kept station, in station order, for the organism being processed. Each
    ''' Rapport routine empties it at the end.
    ''' </summary>
    Private colFichiersTmpNiveauGlobal As New Collection

    ''' <summary>
    ''' Runs the degree-day model of gintOrganisme for each chosen station and writes one daily
    ''' record per row (code, date, value) to a temp file. Stations with no data are dropped. On
    ''' return, gTabStationsMétéoChoisies holds only the stations whose temp file was kept, in the
    ''' same order as their entries in colFichiersTmpNiveauGlobal. Returns False when no station is
    ''' kept.
    ''' </summary>
    Private Function CalculerInsecteDjOuPhénoDj(ByVal dateDébutModèle As Date, ByVal bNormales As Boolean) As Boolean

        ' blnSuccès marks a station whose temp file received records.
        ' blnFichierTmpOuvertAvecSuccès decides whether there is a file number to keep or to close
        ' at the end of each pass.
        Dim blnSuccès As Boolean, blnFichierTmpOuvertAvecSuccès As Boolean
        Dim blnTableauAContientDonnées As Boolean
        Dim blnMétéo As Boolean, blnPrévMétéo As Boolean
        Dim enrDonnée As enrInsecteDjOuPhénologieFichTmp
        Dim noFichTmp As Integer
        Dim pathEtNomFichTmp As String = vbNullString
        Dim retour As Array
        Dim i As Integer, j As Integer
        Dim intIndex As Integer
        Dim intHreDébutModèle As Integer

        ' These arrays receive copies of columns of tableauA through the Transférer calls, and are
        ' then passed to the model. They are re-filled for every station.
        Dim tempMinDeTableauA() As Single
        Dim tempMaxDeTableauA() As Single
        Dim datesDeTableauA() As Date
        Dim quotToutesLesQuotesDeTableauA() As String

        Dim lngNoLigne As Long

        ' Resets the record so that Len(enrDonnée) measures the structure with its fixed
        ' one-character code. That length is the record size given when the temp file is opened.
        enrDonnée = Nothing

        quotToutesLesQuotesDeTableauA = Nothing
        datesDeTableauA = Nothing

        Dim snglesDegJrs1D() As Single

        Dim stationsNew() As stationMétéo
        tempMaxDeTableauA = Nothing
        tempMinDeTableauA = Nothing
        blnMétéo = True
        blnPrévMétéo = True
        ' Daily models take no start hour, so 0 is passed to RemplirTableauA for every station.
        intHreDébutModèle = 0
        intIndex = 0
        stationsNew = Nothing

        ' The station index i is passed to RemplirTableauA, so gTabStationsMétéoChoisies must stay
        ' unchanged until this loop ends. Kept stations are collected in stationsNew and are
        ' swapped in only after the loop.
        For i = LBound(gTabStationsMétéoChoisies) To UBound(gTabStationsMétéoChoisies)

            ' Reset for each station, so a station counts as kept only if its own file receives
            ' records.
            blnSuccès = False

            ' The record size given here must equal the size of the records written with FilePut
            ' below, because records are addressed by number.
            blnFichierTmpOuvertAvecSuccès = OuvrirFichierTmpEnLectureÉcriture(Len(enrDonnée), pathEtNomFichTmp, noFichTmp)

            If blnFichierTmpOuvertAvecSuccès = True Then

                ' Both measured and forecast weather are requested. The normals flag comes from
                ' the caller, which passes NORMALES_MÉTÉO. tableauA is read by the transfers below
                ' and cleared at the end of each pass.
                RemplirTableauA(blnMétéo, blnPrévMétéo, bNormales, i, dateDébutModèle, intHreDébutModèle)

                ' When tableauA holds no data, nothing is written. LOF then stays 0, blnSuccès
                ' stays False, and the empty file is closed and deleted below.
                blnTableauAContientDonnées = TableauAContientDonnées()

                If blnTableauAContientDonnées = True Then

                    ' These are daily arrays. The hourly models use the TabHoraire transfers
                    ' instead.
                    TransférerCodeDonnéeDeTableauAVersTabQuot(quotToutesLesQuotesDeTableauA)
                    TransférerDateDeTableauAVersTabQuot(datesDeTableauA)

                    TransférerTempMaxAirDeTableauAVersTabQuot(tempMaxDeTableauA)
                    TransférerTempMinAirDeTableauAVersTabQuot(tempMinDeTableauA)

                    ' Cleared for every station, so one station's model output can never be
                    ' written for the next station.
                    retour = Nothing
                    snglesDegJrs1D = Nothing

                    ' gintOrganisme must be one of the degree-day cases below. Any other value
                    ' leaves snglesDegJrs1D at Nothing when the write loop runs.
                    Select Case gintOrganisme

                        Case EnumOrganisme.gintPOMMIER_CARPO
                            With New AAC_Pomme10.clsCarpocapseDJ
                                .PommeCarpocapseDJ(tempMaxDeTableauA, tempMinDeTableauA, retour)
                                ' retour is an untyped Array. Assigning it to a Single() array
                                ' works only if the model returned a Single array with one value
                                ' per input row.
                                snglesDegJrs1D = retour
                            End With

                        Case EnumOrganisme.gintPOMMIER_HOPLOCAMPE
                            With New AAC_Pomme10.clsHoplocampe
                                .PommeHoplocampe(tempMaxDeTableauA, tempMinDeTableauA, retour)
                                snglesDegJrs1D = retour
                            End With

                        Case EnumOrganisme.gintPOMMIER_MINEUSEMARB
                            With New AAC_Pomme10.clsMineuseMarbrée
                                .PommeMineuseMarbrée(tempMaxDeTableauA, tempMinDeTableauA, retour)
                                snglesDegJrs1D = retour
                            End With

                        Case EnumOrganisme.gintPOMMIER_MOUCHE
                            With New AAC_Pomme10.clsMouche
                                .PommeMouche(tempMaxDeTableauA, tempMinDeTableauA, retour)
                                snglesDegJrs1D = retour
                            End With

                        Case EnumOrganisme.gintPOMMIER_NOCTUELLEFRUITVERT
                            With New AAC_Pomme10.clsNoctuelleFruitVert
                                .PommeNoctuelleFruitVert(tempMaxDeTableauA, tempMinDeTableauA, retour)
                                snglesDegJrs1D = retour
                            End With

                        Case EnumOrganisme.gintPOMMIER_PUNAISETER
                            With New AAC_Pomme10.clsPunaiseTerne
                                .PommePunaiseTerne(tempMaxDeTableauA, tempMinDeTableauA, retour)
                                snglesDegJrs1D = retour
                            End With

                        Case EnumOrganisme.gintPOMMIER_SÉSIECORNOUILLER
                            With New AAC_Pomme10.clsSésieCornouiller
                                .PommeSésieCornouiller(tempMaxDeTableauA, tempMinDeTableauA, retour)
                                snglesDegJrs1D = retour
                            End With

                        Case EnumOrganisme.gintPOMMIER_TÉTRAROU
                            With New AAC_Pomme10.clsTétranyqueRouge
                                .PommeTétranyqueRouge(tempMaxDeTableauA, tempMinDeTableauA, retour)
                                snglesDegJrs1D = retour
                            End With

                        Case EnumOrganisme.gintPOMMIER_TORDBANDESOBL
                            With New AAC_Pomme10.clsTordeuseBandesObliq
                                .PommeTordeuseBandesObliques(tempMaxDeTableauA, tempMinDeTableauA, retour)
                                snglesDegJrs1D = retour
                            End With

                        Case EnumOrganisme.gintPOMMIER_TORDBANDESROU
                            With New AAC_Pomme10.clsTordeuseBandesRouges
                                .PommeTordeuseBandesRouges(tempMaxDeTableauA, tempMinDeTableauA, retour)
                                snglesDegJrs1D = retour
                            End With

                        Case EnumOrganisme.gintPOMMIER_TORD
                            With New AAC_Pomme10.clsTordeuse
                                .PommeTordeuse(tempMaxDeTableauA, tempMinDeTableauA, retour)
                                snglesDegJrs1D = retour
                            End With

                        Case EnumOrganisme.gintPOMMIER_TORD_ORIENT_PÊCHER_MICH
                            With New AAC_Pomme10.clsTordOrientPêcherMichClass
                                .PommeTordOrientPêcherMich(tempMaxDeTableauA, tempMinDeTableauA, retour)
                                snglesDegJrs1D = retour
                            End With

                        Case EnumOrganisme.gintPOMMIER_MCINTOSH_PHÉNO_DJ
                            With New AAC_Pomme10.clsPhénoMcIntoshDJClass
                                .PommePhénoMcIntoshDJ(tempMaxDeTableauA, tempMinDeTableauA, retour)
                                snglesDegJrs1D = retour
                            End With

                    End Select

                    ' Record numbers start at 1 for every file, so record n holds input row n in
                    ' the order of the code and date arrays.
                    lngNoLigne = 0

                    ' The model output is read with the same index as the input rows, so it must
                    ' have the same bounds as the code and date arrays.
                    For j = LBound(quotToutesLesQuotesDeTableauA) To UBound(quotToutesLesQuotesDeTableauA)

                        enrDonnée.codeDonnée = quotToutesLesQuotesDeTableauA(j)
                        enrDonnée.laDate = datesDeTableauA(j)
                        enrDonnée.valeurY = snglesDegJrs1D(j)
                        lngNoLigne = lngNoLigne + 1
                        ' Writing by explicit record number places each row at its own slot. The
                        ' Rapport routines later read these slots in the same chronological order.
                        FilePut(noFichTmp, enrDonnée, lngNoLigne)

                    Next j

                    ' A station counts as having data only if at least one record reached the
                    ' file.
                    If LOF(noFichTmp) > 0 Then blnSuccès = True

                End If

            End If

            If blnFichierTmpOuvertAvecSuccès = True Then

                If blnSuccès = True Then
                    ' intIndex counts kept stations, so intIndex - 1 is the slot for the station
                    ' just kept.
                    intIndex = intIndex + 1
                    ' Grows stationsNew by one slot per kept station. The existing entries are
                    ' preserved, in station order.
                    ReDim Preserve stationsNew(intIndex - 1)
                    stationsNew(intIndex - 1) = gTabStationsMétéoChoisies(i)
                    ' The temp file stays open after this function returns. It is closed and
                    ' deleted by FermerEtSupprimerFichiersTmpNiveauGlobal once the report section
                    ' for this organism has been written.
                    ConserverFichierTmpNiveauGlobal(noFichTmp, pathEtNomFichTmp)
                Else
                    ' Files for dropped stations are closed and deleted at once, and a failed Kill
                    ' is ignored.
                    FermerFichierTmp(noFichTmp)
                    On Error Resume Next
                    Kill(pathEtNomFichTmp)
                    On Error GoTo 0
                End If

            End If

            ' Clears the shared input table, so the next station's RemplirTableauA call starts
            ' from an empty table.
            tableauA = Nothing

        Next i

        ' The chosen list is replaced by the kept stations, so station index i lines up with temp
        ' file i in the collection. If no station is kept, the list stays erased and its count
        ' reads 0.
        Erase gTabStationsMétéoChoisies

        If intIndex > 0 Then

            ReDim gTabStationsMétéoChoisies(intIndex - 1)

            ' stationsNew holds exactly intIndex entries from index 0, which matches the bounds
            ' just given to gTabStationsMétéoChoisies.
            For i = LBound(stationsNew) To UBound(stationsNew)
                gTabStationsMétéoChoisies(i) = stationsNew(i)
            Next i

            Erase stationsNew

        End If

        ' The caller passes this result to the Rapport routine as blnDonnéesDisponibles. False
        ' makes the report print the no-data message instead of the tables.
        If intIndex = 0 Then
            CalculerInsecteDjOuPhénoDj = False
        Else
            CalculerInsecteDjOuPhénoDj = True
        End If


    End Function

    ''' <summary>
    ''' Same per-station flow as the degree-day function, with solar radiation as an extra input.
    ''' Normals are never used here. An error while transferring radiation is logged and the model
    ''' is skipped. Because nothing is then written, the file stays empty and the station is
    ''' dropped.
    ''' </summary>
    Private Function CalculerPommierBrunis(ByVal dateDébutModèle As Date) As Boolean

        Dim blnSuccès As Boolean, blnFichierTmpOuvertAvecSuccès As Boolean
        Dim blnTableauAContientDonnées As Boolean
        Dim blnMétéo As Boolean, blnPrévMétéo As Boolean
        ' Browning never uses normals, unlike the degree-day models, which follow NORMALES_MÉTÉO.
        Dim blnNormales As Boolean
        ' Reset before each station's radiation transfer and set only by the error handler, so an
        ' error affects only the station being processed.
        Dim bErreur As Boolean
        Dim enrDonnée As enrPommierBrunisFichTmp
        Dim retour As Array
        Dim noFichTmp As Integer
        Dim pathEtNomFichTmp As String = vbNullString
        Dim quotToutesLesQuotesDeTableauA() As String
        Dim i As Integer, j As Integer
        ' Receives the browning model's daily output. The write loop indexes it with the same j as
        ' the code and date arrays.
        Dim snglesValeurs() As Single
        Dim intIndex As Integer
        Dim intHreDébutModèle As Integer
        Dim tempMaxDeTableauA() As Single
        Dim tempMinDeTableauA() As Single
        Dim datesDeTableauA() As Date

        Dim lngNoLigne As Long

        enrDonnée = Nothing

        quotToutesLesQuotesDeTableauA = Nothing
        datesDeTableauA = Nothing

        Dim snglesRadSolaire() As Single

        Dim stationsNew() As stationMétéo
        tempMaxDeTableauA = Nothing
        tempMinDeTableauA = Nothing
        snglesRadSolaire = Nothing
        blnMétéo = True
        blnPrévMétéo = True
        blnNormales = False
        intHreDébutModèle = 0
        intIndex = 0
        stationsNew = Nothing

        For i = LBound(gTabStationsMétéoChoisies) To UBound(gTabStationsMétéoChoisies)

            blnSuccès = False

            ' Len(enrDonnée) is the size of the browning record. It must match the structure
            ' written with FilePut below.
            blnFichierTmpOuvertAvecSuccès = OuvrirFichierTmpEnLectureÉcriture(Len(enrDonnée), pathEtNomFichTmp, noFichTmp)

            If blnFichierTmpOuvertAvecSuccès = True Then

                RemplirTableauA(blnMétéo, blnPrévMétéo, blnNormales, i, dateDébutModèle, intHreDébutModèle)

                blnTableauAContientDonnées = TableauAContientDonnées()

                If blnTableauAContientDonnées = True Then

                    TransférerCodeDonnéeDeTableauAVersTabQuot(quotToutesLesQuotesDeTableauA)
                    TransférerDateDeTableauAVersTabQuot(datesDeTableauA)
                    TransférerTempMaxAirDeTableauAVersTabQuot(tempMaxDeTableauA)
                    TransférerTempMinAirDeTableauAVersTabQuot(tempMinDeTableauA)
                    ' Cleared before each transfer, so an earlier station's error does not skip
                    ' this station's model.
                    bErreur = False
                    ' The handler logs the error, sets bErreur and resumes on the next line, so On
                    ' Error GoTo 0 still runs.
                    On Error GoTo ERREUR
                    ' The station index is passed to this transfer, unlike the temperature
                    ' transfers, which take only the destination array.
                    TransférerRadSolaireDeTableauAVersTabQuot(i, snglesRadSolaire)
                    On Error GoTo 0

                    If Not bErreur Then

                        ' The model receives maximum and minimum temperatures and radiation for
                        ' the same daily rows. Its output is read at index j below.
                        With New AAC_Pomme10.clsBrunisVasculaireClass
                            retour = Nothing
                            snglesValeurs = Nothing
                            .PommeBrunisVasculaire(tempMaxDeTableauA, tempMinDeTableauA, snglesRadSolaire, retour)
                            snglesValeurs = retour
                        End With

                        lngNoLigne = 0

                        For j = LBound(quotToutesLesQuotesDeTableauA) To UBound(quotToutesLesQuotesDeTableauA)

                            enrDonnée.codeDonnée = quotToutesLesQuotesDeTableauA(j)
                            enrDonnée.laDate = datesDeTableauA(j)
                            enrDonnée.valeurY = snglesValeurs(j)
                            lngNoLigne = lngNoLigne + 1
                            FilePut(noFichTmp, enrDonnée, lngNoLigne)

                        Next j

                    End If

                    ' This test sits outside the bErreur branch, so a station is judged by its
                    ' file length whether the model ran or not.
                    If LOF(noFichTmp) > 0 Then blnSuccès = True

                End If

            End If

            If blnFichierTmpOuvertAvecSuccès = True Then

                If blnSuccès = True Then
                    intIndex = intIndex + 1
                    ReDim Preserve stationsNew(intIndex - 1)
                    stationsNew(intIndex - 1) = gTabStationsMétéoChoisies(i)
                    ConserverFichierTmpNiveauGlobal(noFichTmp, pathEtNomFichTmp)
                Else
                    FermerFichierTmp(noFichTmp)
                    On Error Resume Next
                    Kill(pathEtNomFichTmp)
                    On Error GoTo 0
                End If

            End If

            tableauA = Nothing

        Next i

        Erase gTabStationsMétéoChoisies

        If intIndex > 0 Then

            ReDim gTabStationsMétéoChoisies(intIndex - 1)

            For i = LBound(stationsNew) To UBound(stationsNew)
                gTabStationsMétéoChoisies(i) = stationsNew(i)
            Next i

            Erase stationsNew

        End If

        If intIndex = 0 Then
            CalculerPommierBrunis = False
        Else
            CalculerPommierBrunis = True
        End If

        Dim pommierBrunis As AAC_Pomme10.clsBrunisVasculaire
        pommierBrunis = Nothing

        ' Keeps the normal path from falling into the error handler below.
        Exit Function

' Only the radiation transfer runs under On Error GoTo ERREUR in this function, so that call is
' the only way to reach this handler.
ERREUR:

        Dim strMsg As String
        strMsg = MSG_ERREUR(gintLangue) & vbNewLine & ResolveResString(MSG_ERREUR_NO(gintLangue), "|1", CStr(Err.Number)) & vbNewLine & Err.Description
        ÉcrireTexteDansFichierLog(strMsg)
        ÉcrireSéparateurMsgDansFichierLog()
        bErreur = True
        ' Returns to the statement after the radiation transfer. That statement turns error
        ' trapping back off before bErreur is tested.
        Resume Next


    End Function

    ''' <summary>
    ''' Hourly version of the per-station flow. The model returns two values per hour, an activity
    ''' value and a laying index, and both are stored in each record. Normals follow the caller's
    ''' setting.
    ''' </summary>
    Private Function CalculerPommierCharanPrune(ByVal dateDébutModèle As Date, ByVal hreDébutModèle As Integer, ByVal bNormales As Boolean) As Boolean

        ' Same per-station bookkeeping as the daily functions. Only the input arrays and the
        ' record structure differ.
        Dim blnSuccès As Boolean, blnFichierTmpOuvertAvecSuccès As Boolean
        Dim blnTableauAContientDonnées As Boolean
        Dim enrDonnée As enrPommierCharanPruneFichTmp
        Dim retour As Array, retour2 As Array
        Dim noFichTmp As Integer
        Dim pathEtNomFichTmp As String = vbNullString
        Dim quotToutesLesQuotesDeTableauA() As String
        Dim i As Integer, j As Integer
        Dim snglesValeurs() As Single
        Dim datesDeTableauA() As Date
        Dim blnMétéo As Boolean, blnPrévMétéo As Boolean
        ' The hourly model takes the mean temperature as well as the maximum and minimum, so three
        ' temperature columns are transferred.
        Dim tempMaxDeTableauA() As Single, tempMinDeTableauA() As Single, tempMoyDeTableauA() As Single

        Dim intIndex As Integer
        Dim stationsNew() As stationMétéo

        Dim lngNoLigne As Long

        enrDonnée = Nothing

        quotToutesLesQuotesDeTableauA = Nothing
        datesDeTableauA = Nothing

        Dim snglesIndicesPonte() As Single

        tempMaxDeTableauA = Nothing
        tempMinDeTableauA = Nothing
        tempMoyDeTableauA = Nothing
        blnMétéo = True
        blnPrévMétéo = True
        ' Also reset at the top of every station pass below. This assignment only sets the value
        ' for the very first pass.
        blnSuccès = False
        intIndex = 0
        stationsNew = Nothing

        For i = LBound(gTabStationsMétéoChoisies) To UBound(gTabStationsMétéoChoisies)

            blnSuccès = False

            blnFichierTmpOuvertAvecSuccès = OuvrirFichierTmpEnLectureÉcriture(Len(enrDonnée), pathEtNomFichTmp, noFichTmp)

            If blnFichierTmpOuvertAvecSuccès = True Then

                ' The start hour comes from the caller, which reads HeureDébutModèle from the
                ' model class, and the normals flag follows bNormales.
                RemplirTableauA(blnMétéo, blnPrévMétéo, bNormales, i, dateDébutModèle, hreDébutModèle)

                blnTableauAContientDonnées = TableauAContientDonnées()

                If blnTableauAContientDonnées = True Then

                    ' Hourly arrays. Records here carry a date and hour instead of a date alone.
                    TransférerCodeDonnéeDeTableauAVersTabHoraire(quotToutesLesQuotesDeTableauA)
                    TransférerDateHeureDeTableauAVersTabHoraire(datesDeTableauA)

                    TransférerTempMaxAirDeTableauAVersTabHoraire(tempMaxDeTableauA)
                    TransférerTempMinAirDeTableauAVersTabHoraire(tempMinDeTableauA)
                    TransférerTempMoyAirDeTableauAVersTabHoraire(tempMoyDeTableauA)

                    With New AAC_Pomme10.clsCharançonPruneClass
                        retour = Nothing : retour2 = Nothing
                        snglesValeurs = Nothing : snglesIndicesPonte = Nothing
                        ' The date-hour array is also given to the model. Its two outputs, retour
                        ' and retour2, come back as untyped arrays and are converted to Single
                        ' arrays on the next line.
                        .PommeCharançonPrune(datesDeTableauA, tempMaxDeTableauA, tempMinDeTableauA, tempMoyDeTableauA, retour, retour2)
                        snglesValeurs = retour : snglesIndicesPonte = retour2
                    End With

                    lngNoLigne = 0

                    For j = LBound(quotToutesLesQuotesDeTableauA) To UBound(quotToutesLesQuotesDeTableauA)

                        enrDonnée.codeDonnée = quotToutesLesQuotesDeTableauA(j)
                        enrDonnée.dateHeure = datesDeTableauA(j)
                        enrDonnée.valeurY = snglesValeurs(j)
                        ' Both model outputs are read at the same index j as the input rows, so
                        ' each must have the same bounds as the code array.
                        enrDonnée.sngIndicePonte = snglesIndicesPonte(j)

                        lngNoLigne = lngNoLigne + 1
                        FilePut(noFichTmp, enrDonnée, lngNoLigne)

                    Next j

                    If LOF(noFichTmp) > 0 Then blnSuccès = True

                End If

            End If

            If blnFichierTmpOuvertAvecSuccès = True Then

                If blnSuccès = True Then
                    intIndex = intIndex + 1
                    ReDim Preserve stationsNew(intIndex - 1)
                    stationsNew(intIndex - 1) = gTabStationsMétéoChoisies(i)
                    ConserverFichierTmpNiveauGlobal(noFichTmp, pathEtNomFichTmp)
                Else
                    FermerFichierTmp(noFichTmp)
                    On Error Resume Next
                    Kill(pathEtNomFichTmp)
                    On Error GoTo 0
                End If

            End If

            tableauA = Nothing

        Next i

        Erase gTabStationsMétéoChoisies

        If intIndex > 0 Then

            ReDim gTabStationsMétéoChoisies(intIndex - 1)

            For i = LBound(stationsNew) To UBound(stationsNew)
                gTabStationsMétéoChoisies(i) = stationsNew(i)
            Next i

            Erase stationsNew

        End If

        If intIndex = 0 Then
            CalculerPommierCharanPrune = False
        Else
            CalculerPommierCharanPrune = True
        End If

        Dim pommierCharanPrune As AAC_Pomme10.clsCharançonPrune
        pommierCharanPrune = Nothing

    End Function

    ''' <summary>
    ''' Hourly flow that stores the weather of each hour together with the infection-period details
    ''' the model returns for that hour. Normals follow the caller's setting.
    ''' </summary>
    Private Function CalculerPommierTavAacIrda(ByVal dateDébutModèle As Date, ByVal hreDébutModèle As Integer, ByVal bNormales As Boolean) As Boolean

        Dim blnSuccès As Boolean, blnFichierTmpOuvertAvecSuccès As Boolean
        Dim blnTableauAContientDonnées As Boolean
        Dim enrDonnée As enrPommierTavAacIrdaRapSyntFichTmp
        Dim noFichTmp As Integer
        Dim pathEtNomFichTmp As String = vbNullString
        Dim quotToutesLesQuotesDeTableauA() As String
        Dim i As Integer, j As Integer
        Dim datesDeTableauA() As Date
        Dim blnMétéo As Boolean, blnPrévMétéo As Boolean
        Dim tempMaxDeTableauA() As Single, tempMinDeTableauA() As Single, tempMoyDeTableauA() As Single
        Dim humRelDeTableauA() As Single, précipDeTableauA() As Single, vitesseVentDeTableauA() As Single
        ' A Short array, unlike the other columns. It is passed to the model unchanged and is not
        ' copied into the temp records.
        Dim hreMinDébutPluieDeTableauA() As Short
        Dim intIndex As Integer
        Dim mouilFeuilIndiceDeTableauA() As Single, mouilFeuilNbMinutesDeTableauA() As Integer
        Dim stationsNew() As stationMétéo

        Dim lngNoLigne As Long

        enrDonnée = Nothing

        quotToutesLesQuotesDeTableauA = Nothing
        datesDeTableauA = Nothing

        Dim dateHeureMinuteDébutInfectionRetour() As Date
        Dim nbHeureMouillureInfectionRetour() As Single
        Dim tempMoyInfectionRetour() As Single
        Dim précipTotInfectionRetour() As Single
        Dim valeurInfectionRetour() As Single

        tempMaxDeTableauA = Nothing
        tempMinDeTableauA = Nothing
        tempMoyDeTableauA = Nothing
        humRelDeTableauA = Nothing
        précipDeTableauA = Nothing

        hreMinDébutPluieDeTableauA = Nothing
        vitesseVentDeTableauA = Nothing
        mouilFeuilIndiceDeTableauA = Nothing
        mouilFeuilNbMinutesDeTableauA = Nothing

        blnMétéo = True
        blnPrévMétéo = True
        intIndex = 0
        stationsNew = Nothing

        For i = LBound(gTabStationsMétéoChoisies) To UBound(gTabStationsMétéoChoisies)

            blnSuccès = False

            blnFichierTmpOuvertAvecSuccès = OuvrirFichierTmpEnLectureÉcriture(Len(enrDonnée), pathEtNomFichTmp, noFichTmp)

            If blnFichierTmpOuvertAvecSuccès = True Then

                ' Same weather request as the other hourly functions. The normals flag follows the
                ' caller, which passes NORMALES_MÉTÉO.
                RemplirTableauA(blnMétéo, blnPrévMétéo, bNormales, i, dateDébutModèle, hreDébutModèle)
                ' Runs before the data check and the transfers, so the rain-start column copied
                ' below already carries the replacements.
                RemplacerHreMinDébutPluieManquantDansTableauA()
                blnTableauAContientDonnées = TableauAContientDonnées()

                If blnTableauAContientDonnées = True Then

                    TransférerCodeDonnéeDeTableauAVersTabHoraire(quotToutesLesQuotesDeTableauA)
                    TransférerDateHeureDeTableauAVersTabHoraire(datesDeTableauA)

                    TransférerTempMaxAirDeTableauAVersTabHoraire(tempMaxDeTableauA)
                    TransférerTempMinAirDeTableauAVersTabHoraire(tempMinDeTableauA)
                    TransférerTempMoyAirDeTableauAVersTabHoraire(tempMoyDeTableauA)
                    TransférerHumRelDeTableauAVersTabHoraire(humRelDeTableauA)
                    TransférerPrécipDeTableauAVersTabHoraire(précipDeTableauA)
                    TransférerHreMinDébutPluieDeTableauAVersTabHoraire(hreMinDébutPluieDeTableauA)

                    ' Wind speed and the two leaf-wetness columns are not given to the model. They
                    ' are copied only into the temp records, for the hourly detail table of the
                    ' report.
                    TransférerVitesseVentDeTableauAVersTabHoraire(vitesseVentDeTableauA)
                    TransférerFeuillageMouilléIndRelDeTableauAVersTabHoraire(mouilFeuilIndiceDeTableauA)
                    TransférerFeuillageMouilléNbMinDeTableauAVersTabHoraire(mouilFeuilNbMinutesDeTableauA)

                    With New AAC_Pomme10.clsTavelureAacIrdaClass

                        ' The five result arrays are cleared for every station, so a model call
                        ' that returned nothing cannot leave the previous station's results in
                        ' place.
                        dateHeureMinuteDébutInfectionRetour = Nothing
                        nbHeureMouillureInfectionRetour = Nothing
                        tempMoyInfectionRetour = Nothing
                        précipTotInfectionRetour = Nothing
                        valeurInfectionRetour = Nothing

                        ' The model fills the five result arrays with one value per input hour.
                        ' They are indexed with j below, exactly like the inputs.
                        .PommeTavelureAacIrdaDétailsPériodesInfection2(datesDeTableauA, tempMaxDeTableauA, tempMinDeTableauA, tempMoyDeTableauA, humRelDeTableauA, précipDeTableauA, hreMinDébutPluieDeTableauA, dateHeureMinuteDébutInfectionRetour, nbHeureMouillureInfectionRetour, tempMoyInfectionRetour, précipTotInfectionRetour, valeurInfectionRetour)

                    End With

                    lngNoLigne = 0

                    For j = LBound(quotToutesLesQuotesDeTableauA) To UBound(quotToutesLesQuotesDeTableauA)

                        enrDonnée.codeDonnée = quotToutesLesQuotesDeTableauA(j)
                        enrDonnée.dateHeure = datesDeTableauA(j)
                        ' The weather values are taken from the input arrays and the infection
                        ' values from the result arrays, both at index j, so each record pairs an
                        ' hour's weather with that hour's infection state.
                        enrDonnée.tempMoy = tempMoyDeTableauA(j)
                        enrDonnée.humRel = humRelDeTableauA(j)
                        enrDonnée.précip = précipDeTableauA(j)
                        enrDonnée.vitesseVent = vitesseVentDeTableauA(j)

                        enrDonnée.mouilFeuilIndiceRelatif = mouilFeuilIndiceDeTableauA(j)
                        enrDonnée.mouilFeuilNbMinutes = mouilFeuilNbMinutesDeTableauA(j)

                        enrDonnée.dateHeureMinuteDébutInfection = dateHeureMinuteDébutInfectionRetour(j)
                        enrDonnée.nbHeureMouillureInfection = nbHeureMouillureInfectionRetour(j)
                        enrDonnée.tempMoyInfection = tempMoyInfectionRetour(j)
                        enrDonnée.précipTotInfection = précipTotInfectionRetour(j)
                        enrDonnée.valeurInfection = valeurInfectionRetour(j)

                        lngNoLigne = lngNoLigne + 1
                        FilePut(noFichTmp, enrDonnée, lngNoLigne)

                    Next j

                    If LOF(noFichTmp) > 0 Then blnSuccès = True

                End If

            End If

            If blnFichierTmpOuvertAvecSuccès = True Then

                If blnSuccès = True Then
                    intIndex = intIndex + 1
                    ReDim Preserve stationsNew(intIndex - 1)
                    stationsNew(intIndex - 1) = gTabStationsMétéoChoisies(i)
                    ConserverFichierTmpNiveauGlobal(noFichTmp, pathEtNomFichTmp)
                Else
                    FermerFichierTmp(noFichTmp)
                    On Error Resume Next
                    Kill(pathEtNomFichTmp)
                    On Error GoTo 0
                End If

            End If

            tableauA = Nothing

        Next i

        Erase gTabStationsMétéoChoisies

        If intIndex > 0 Then

            ReDim gTabStationsMétéoChoisies(intIndex - 1)

            For i = LBound(stationsNew) To UBound(stationsNew)
                gTabStationsMétéoChoisies(i) = stationsNew(i)
            Next i

            Erase stationsNew

        End If

        If intIndex = 0 Then
            CalculerPommierTavAacIrda = False
        Else
            CalculerPommierTavAacIrda = True
        End If

        Dim pommierTavelureAacIrda As AAC_Pomme10.clsTavelureAacIrda
        pommierTavelureAacIrda = Nothing

    End Function

    ''' <summary>
    ''' The model returns only infection periods, so the file may hold fewer records than hours, or
    ''' none at all. Normals are never used.
    ''' </summary>
    Private Function CalculerPommierTavMills(ByVal dateDébutModèle As Date, ByVal hreDébutModèle As Integer) As Boolean

        Dim blnSuccès As Boolean, blnFichierTmpOuvertAvecSuccès As Boolean
        Dim blnTableauAContientDonnées As Boolean
        ' Always False here: this model never receives normals, whatever NORMALES_MÉTÉO says.
        Dim blnNormales As Boolean
        Dim enrDonnée As enrPommierMillsRapSyntFichTmp
        Dim noFichTmp As Integer
        Dim pathEtNomFichTmp As String = vbNullString
        Dim quotToutesLesQuotesDeTableauA() As String
        Dim i As Integer, j As Integer, k As Integer
        Dim datesDeTableauA() As Date
        Dim blnMétéo As Boolean, blnPrévMétéo As Boolean
        Dim tempMoyDeTableauA() As Single, humRelDeTableauA() As Single, précipDeTableauA() As Single
        Dim intIndex As Integer
        Dim stationsNew() As stationMétéo

        ' These arrays come back from the model with one entry per infection period. Their length
        ' is unrelated to the number of input hours.
        Dim codeDonnéeInfectionRetour() As String
        Dim dateHeureDébutInfectionRetour() As Date
        Dim nbHeureMouillureInfectionRetour() As Short
        Dim tempMoyInfectionRetour() As Single
        Dim précipTotInfectionRetour() As Single
        Dim valeurInfectionRetour() As Short

        Dim lngNoLigne As Long

        enrDonnée = Nothing

        quotToutesLesQuotesDeTableauA = Nothing
        datesDeTableauA = Nothing

        tempMoyDeTableauA = Nothing
        humRelDeTableauA = Nothing
        précipDeTableauA = Nothing

        blnMétéo = True
        blnPrévMétéo = True
        blnNormales = False

        blnSuccès = False
        intIndex = 0
        stationsNew = Nothing

        For i = LBound(gTabStationsMétéoChoisies) To UBound(gTabStationsMétéoChoisies)

            blnSuccès = False

            blnFichierTmpOuvertAvecSuccès = OuvrirFichierTmpEnLectureÉcriture(Len(enrDonnée), pathEtNomFichTmp, noFichTmp)

            If blnFichierTmpOuvertAvecSuccès = True Then

                ' The start hour comes from the caller, which reads HeureDébutModèle from the
                ' model class.
                RemplirTableauA(blnMétéo, blnPrévMétéo, blnNormales, i, dateDébutModèle, hreDébutModèle)

                blnTableauAContientDonnées = TableauAContientDonnées()

                If blnTableauAContientDonnées = True Then

                    TransférerCodeDonnéeDeTableauAVersTabHoraire(quotToutesLesQuotesDeTableauA)
                    TransférerDateHeureDeTableauAVersTabHoraire(datesDeTableauA)

                    TransférerTempMoyAirDeTableauAVersTabHoraire(tempMoyDeTableauA)
                    TransférerHumRelDeTableauAVersTabHoraire(humRelDeTableauA)
                    TransférerPrécipDeTableauAVersTabHoraire(précipDeTableauA)

                    With New AAC_Pomme10.clsTavelureMillsClass

                        codeDonnéeInfectionRetour = Nothing
                        dateHeureDébutInfectionRetour = Nothing
                        nbHeureMouillureInfectionRetour = Nothing
                        tempMoyInfectionRetour = Nothing
                        précipTotInfectionRetour = Nothing
                        valeurInfectionRetour = Nothing

                        ' The model receives the input codes and returns its own code array, so
                        ' each record's marker comes from the model output, not from the input
                        ' row.
                        .PommeTavelureMillsDétailsPériodesInfection(quotToutesLesQuotesDeTableauA, datesDeTableauA, tempMoyDeTableauA, humRelDeTableauA, précipDeTableauA, codeDonnéeInfectionRetour, dateHeureDébutInfectionRetour, nbHeureMouillureInfectionRetour, tempMoyInfectionRetour, précipTotInfectionRetour, valeurInfectionRetour)

                    End With

                    k = 0
                    On Error Resume Next
                    ' UBound raises an error on an array left at Nothing. In that case k stays 0
                    ' and nothing is written.
                    k = UBound(codeDonnéeInfectionRetour) - LBound(codeDonnéeInfectionRetour) + 1
                    On Error GoTo 0

                    If k > 0 Then

                        lngNoLigne = 0

                        ' Iterates the result arrays, not the input rows. The record count
                        ' therefore equals the number of infection periods returned.
                        For j = LBound(codeDonnéeInfectionRetour) To UBound(codeDonnéeInfectionRetour)

                            enrDonnée.codeDonnée = codeDonnéeInfectionRetour(j)
                            enrDonnée.dateHeureDébutInfection = dateHeureDébutInfectionRetour(j)
                            enrDonnée.nbHeureMouillure = nbHeureMouillureInfectionRetour(j)
                            enrDonnée.tempMoy = tempMoyInfectionRetour(j)
                            enrDonnée.précipTot = précipTotInfectionRetour(j)
                            enrDonnée.valeurInfection = valeurInfectionRetour(j)

                            lngNoLigne = lngNoLigne + 1
                            FilePut(noFichTmp, enrDonnée, lngNoLigne)

                        Next j

                    End If

                    If LOF(noFichTmp) > 0 Then blnSuccès = True

                    ' Any station with weather data is kept, even when no infection period was
                    ' written, so it still gets its heading in the report.
                    blnSuccès = True

                End If

            End If

            If blnFichierTmpOuvertAvecSuccès = True Then

                If blnSuccès = True Then
                    intIndex = intIndex + 1
                    ReDim Preserve stationsNew(intIndex - 1)
                    stationsNew(intIndex - 1) = gTabStationsMétéoChoisies(i)
                    ConserverFichierTmpNiveauGlobal(noFichTmp, pathEtNomFichTmp)
                Else
                    FermerFichierTmp(noFichTmp)
                    On Error Resume Next
                    Kill(pathEtNomFichTmp)
                    On Error GoTo 0
                End If

            End If

            tableauA = Nothing

        Next i

        Erase gTabStationsMétéoChoisies

        If intIndex > 0 Then

            ReDim gTabStationsMétéoChoisies(intIndex - 1)

            For i = LBound(stationsNew) To UBound(stationsNew)
                gTabStationsMétéoChoisies(i) = stationsNew(i)
            Next i

            Erase stationsNew

        End If

        If intIndex = 0 Then
            CalculerPommierTavMills = False
        Else
            CalculerPommierTavMills = True
        End If

        Dim pommierMills As AAC_Pomme10.clsTavelureMills
        pommierMills = Nothing

    End Function

    ''' <summary>
    ''' The model returns its own code, date and value arrays, and those are iterated instead of the
    ''' input rows. Normals are never used.
    ''' </summary>
    Private Function CalculerPommierTavStArnaud(ByVal dateDébutModèle As Date, ByVal hreDébutModèle As Integer) As Boolean

        Dim blnSuccès As Boolean, blnFichierTmpOuvertAvecSuccès As Boolean
        Dim blnTableauAContientDonnées As Boolean
        Dim enrDonnée As enrPommierArnaudFichTmp
        Dim noFichTmp As Integer
        Dim pathEtNomFichTmp As String = vbNullString
        Dim quotToutesLesQuotesDeTableauA() As String
        Dim i As Integer, j As Integer
        Dim datesDeTableauA() As Date
        ' Initialised to 0 once and passed to the model for every station.
        Dim sngDensité As Single
        Dim blnMétéo As Boolean, blnPrévMétéo As Boolean
        Dim blnNormales As Boolean
        Dim tempMaxDeTableauA() As Single, tempMinDeTableauA() As Single, précipDeTableauA() As Single
        Dim intIndex As Integer
        Dim stationsNew() As stationMétéo

        Dim tmpCodeDonnée() As String
        Dim tmpDate() As Date
        Dim tmpValeurInfection() As Single

        Dim lngNoLigne As Long

        enrDonnée = Nothing

        quotToutesLesQuotesDeTableauA = Nothing
        datesDeTableauA = Nothing


        tempMaxDeTableauA = Nothing
        tempMinDeTableauA = Nothing
        précipDeTableauA = Nothing

        blnMétéo = True
        blnPrévMétéo = True
        ' Always False: normals are never requested for this model.
        blnNormales = False
        intIndex = 0
        stationsNew = Nothing
        sngDensité = 0

        For i = LBound(gTabStationsMétéoChoisies) To UBound(gTabStationsMétéoChoisies)

            blnSuccès = False

            blnFichierTmpOuvertAvecSuccès = OuvrirFichierTmpEnLectureÉcriture(Len(enrDonnée), pathEtNomFichTmp, noFichTmp)

            If blnFichierTmpOuvertAvecSuccès = True Then

                RemplirTableauA(blnMétéo, blnPrévMétéo, blnNormales, i, dateDébutModèle, hreDébutModèle)

                blnTableauAContientDonnées = TableauAContientDonnées()

                If blnTableauAContientDonnées = True Then

                    TransférerCodeDonnéeDeTableauAVersTabHoraire(quotToutesLesQuotesDeTableauA)
                    TransférerDateHeureDeTableauAVersTabHoraire(datesDeTableauA)

                    TransférerTempMaxAirDeTableauAVersTabHoraire(tempMaxDeTableauA)
                    TransférerTempMinAirDeTableauAVersTabHoraire(tempMinDeTableauA)
                    TransférerPrécipDeTableauAVersTabHoraire(précipDeTableauA)

                    With New AAC_Pomme10.clsTavelureStArnaudClass

                        tmpCodeDonnée = Nothing
                        tmpDate = Nothing
                        tmpValeurInfection = Nothing

                        ' The model receives the input code and date arrays and returns new code,
                        ' date and value arrays. Only those returned arrays are written below.
                        .PommeTavelureStArnaud(quotToutesLesQuotesDeTableauA, datesDeTableauA, tempMaxDeTableauA, tempMinDeTableauA, précipDeTableauA, tmpCodeDonnée, tmpDate, tmpValeurInfection, sngDensité)

                    End With

                    lngNoLigne = 0

                    ' The loop bounds come from tmpCodeDonnée. tmpDate and tmpValeurInfection are
                    ' read at the same index, so all three must have the same bounds.
                    For j = LBound(tmpCodeDonnée) To UBound(tmpCodeDonnée)

                        enrDonnée.codeDonnée = tmpCodeDonnée(j)
                        ' Stored as a plain date because the report walks these records one
                        ' calendar day at a time.
                        enrDonnée.laDate = tmpDate(j)
                        enrDonnée.valeurY = tmpValeurInfection(j)
                        ' Filled with the infection value too, so both value fields of each record
                        ' are always equal.
                        enrDonnée.valeurYPrévSansPluie = tmpValeurInfection(j)

                        lngNoLigne = lngNoLigne + 1
                        FilePut(noFichTmp, enrDonnée, lngNoLigne)

                    Next j

                    If LOF(noFichTmp) > 0 Then blnSuccès = True

                End If

            End If

            If blnFichierTmpOuvertAvecSuccès = True Then

                If blnSuccès = True Then
                    intIndex = intIndex + 1
                    ReDim Preserve stationsNew(intIndex - 1)
                    stationsNew(intIndex - 1) = gTabStationsMétéoChoisies(i)
                    ConserverFichierTmpNiveauGlobal(noFichTmp, pathEtNomFichTmp)
                Else
                    FermerFichierTmp(noFichTmp)
                    On Error Resume Next
                    Kill(pathEtNomFichTmp)
                    On Error GoTo 0
                End If

            End If

            tableauA = Nothing

        Next i

        Erase gTabStationsMétéoChoisies

        If intIndex > 0 Then

            ReDim gTabStationsMétéoChoisies(intIndex - 1)

            For i = LBound(stationsNew) To UBound(stationsNew)
                gTabStationsMétéoChoisies(i) = stationsNew(i)
            Next i

            Erase stationsNew

        End If

        If intIndex = 0 Then
            CalculerPommierTavStArnaud = False
        Else
            CalculerPommierTavStArnaud = True
        End If

        Dim pommierArnaud As AAC_Pomme10.clsTavelureStArnaud
        pommierArnaud = Nothing

    End Function

    ''' <summary>
    ''' Maps the one-letter record code to the marker printed beside each value. "M" rows get no
    ''' marker, "P" rows get "*", and "N" rows get "N". Any other code yields "ERREUR".
    ''' </summary>
    Private Function CodeDonnéeRapport(ByVal strCodeDonnée As String) As String

        ' The code written to every temp file is one character wide, so only single letters can
        ' match these cases.
        Select Case strCodeDonnée
            Case "M" : CodeDonnéeRapport = " "
            Case "P" : CodeDonnéeRapport = "*"
            Case "N" : CodeDonnéeRapport = "N"
            Case Else : CodeDonnéeRapport = "ERREUR"
        End Select

    End Function

    ''' <summary>
    ''' Called right after the station is appended to stationsNew, so the n-th entry belongs to
    ''' station n - 1 of the rebuilt list. The file is left open until the report section for this
    ''' organism is written.
    ''' </summary>
    Private Sub ConserverFichierTmpNiveauGlobal(ByVal noFichTmp As Integer, ByVal pathEtNomFichTmp As String)

        ' The entry format is the file number, one separator, then the path. Readers split at the
        ' first separator, so it must never occur in the number part, while the path may contain
        ' it freely.
        colFichiersTmpNiveauGlobal.Add(CStr(noFichTmp) & CARACTÈRE_SÉPARATEUR & pathEtNomFichTmp)

    End Sub

    ''' <summary>
    ''' Closes and deletes every temp file kept for the current organism. Each pass removes the
    ''' first item, so the collection is empty when the loop ends.
    ''' </summary>
    Private Sub FermerEtSupprimerFichiersTmpNiveauGlobal()

        Dim pathEtNomFichTmp As String
        Dim noFichTmp As Integer
        Dim strGlobal As String
        Dim posCaractèreSéparateur As Integer

        ' Entries are read in the order they were added, which is station order.
        For Each strGlobal In colFichiersTmpNiveauGlobal

            posCaractèreSéparateur = InStr(1, strGlobal, CARACTÈRE_SÉPARATEUR)
            ' Parsing stops at the first separator. See the entry format in
            ' ConserverFichierTmpNiveauGlobal.
            noFichTmp = CInt(Mid(strGlobal, 1, posCaractèreSéparateur - 1))
            pathEtNomFichTmp = Mid(strGlobal, posCaractèreSéparateur + 1)

            ' Closes the file before Kill removes it. An open temp file would otherwise stay held
            ' by its file number.
            FermerFichierTmp(noFichTmp)

            On Error GoTo ERREUR
            Kill(pathEtNomFichTmp)
            On Error GoTo 0

            ' Removing item 1 on every pass drops the entry just handled, because entries are
            ' processed from the front.
            colFichiersTmpNiveauGlobal.Remove(1)

        Next

        ' Keeps the normal path from falling into the error handler.
        Exit Sub

ERREUR:

        Select Case Err.Number

            ' A temp file that no longer exists is ignored without logging, and deletion goes on
            ' with the next entry.
            Case 53 ' Fichier inexistant.

            Case Else
                Dim strMsg As String
                strMsg = MSG_ERREUR(gintLangue) & vbNewLine & ResolveResString(MSG_ERREUR_NO(gintLangue), "|1", CStr(Err.Number)) & vbNewLine & Err.Description
                ÉcrireTexteDansFichierLog(strMsg)
                ÉcrireSéparateurMsgDansFichierLog()
        End Select

        ' Resume Next returns to the line after Kill. The entry is therefore still removed, and
        ' the loop goes on to the next file.
        Resume Next

    End Sub

    Private Sub FermerRapportSynthèse()

        ' Closes the shared report number. MainRapportSynthèse calls this once, after every
        ' organism section has been written.
        FileClose(noFichRapSynthèse)

    End Sub

    ''' <summary>
    ''' Builds mTabStationsPourRapSynthèse from the selected groups first and then from the
    ''' individually selected stations, skipping any name already present. Only stations with a
    ''' file-name row for ANNÉE_COURANTE are taken. Returns False when the database check or open
    ''' fails, when a query raises an error (which is logged and the database closed), or when no
    ''' station results.
    ''' </summary>
    Private Function InitTabStationsPourRapSynthèse() As Boolean

        Dim i As Integer, j As Integer
        ' Holds the result of each database step. The early exits read it right after it is set.
        Dim blnSuccès As Boolean
        Dim bd As dao.Database = Nothing
        Dim rst As dao.Recordset = Nothing
        Dim strMsg As String
        Dim intNbGroupesSélectionnés As Integer
        Dim strNomStation As String
        Dim intNbStationsSélectionnées As Integer

        ' Clears the list from any earlier call, so every run rebuilds it from the current
        ' selections.
        Erase mTabStationsPourRapSynthèse

        Dim x As Integer
        ' x is the next free index. It is shared by the group loop and the station loop.
        x = 0

        ' These early exits leave the return value at its default of False.
        blnSuccès = VérifierVersionBdCipra() : If blnSuccès = False Then Exit Function
        blnSuccès = OuvrirBdCipra(bd) : If blnSuccès = False Then Exit Function

        ' A selection list left at Nothing counts as 0 entries, so its loop is skipped instead of
        ' calling LBound on Nothing.
        If gstrNomsGroupesStationsMétéoSélectionnés Is Nothing Then
            intNbGroupesSélectionnés = 0
        Else
            intNbGroupesSélectionnés = gstrNomsGroupesStationsMétéoSélectionnés.GetLength(0)
        End If

        If gstrNomsStationsMétéoSélectionnées Is Nothing Then
            intNbStationsSélectionnées = 0
        Else
            intNbStationsSélectionnées = gstrNomsStationsMétéoSélectionnées.GetLength(0)
        End If

        If intNbGroupesSélectionnés > 0 Then

            For i = LBound(gstrNomsGroupesStationsMétéoSélectionnés) To UBound(gstrNomsGroupesStationsMétéoSélectionnés)

                ' At this point strNomStation holds a group name. The first query only checks that
                ' the group exists.
                strNomStation = gstrNomsGroupesStationsMétéoSélectionnés(i)

                On Error GoTo ERREUR
                ' Apostrophes in the name are doubled so the name stays inside its SQL string
                ' literal.
                rst = bd.OpenRecordset("SELECT NomGroupe FROM Groupe WHERE NomGroupe = '" & DoublerLesApostrophes(strNomStation) & "'", dao.RecordsetTypeEnum.dbOpenSnapshot)
                On Error GoTo 0

                With rst

                    ' An unknown group is logged and skipped, and the other groups are still
                    ' processed.
                    If .BOF And .EOF Then

                        strMsg = ResolveResString(MÀJ_Msg30(gintLangue), "|1", strNomStation)
                        ÉcrireTexteDansFichierLog(strMsg)
                        ÉcrireSéparateurMsgDansFichierLog()

                    Else
                        ' The group check's recordset is closed here, before rst is replaced by
                        ' the station query. Otherwise only the closing call at the end of the
                        ' pass would close the last recordset held in rst.
                        rst.Close()

                        On Error GoTo ERREUR
                        ' Joins group, station-per-group, station and file-name rows on their
                        ' station and group numbers. It keeps only the rows of this group for
                        ' ANNÉE_COURANTE, one per station that has file names for that year.
                        rst = bd.OpenRecordset("SELECT NomStation, Latitude, Longitude, Altitude, FuseauHoraire, NomFichDonnéesMétéoBrutes, NomFichDonnéesMétéoCipra, NomFichPrévMétéoBrutes, NomFichPrévMétéoCipra, NomFichNormales FROM Groupe, StationParGroupe, StationMétéo, NomsFichiersDonnéesMétéo WHERE Groupe.NoGroupe = StationParGroupe.NoGroupe AND StationParGroupe.NoStation = StationMétéo.NoStation AND StationMétéo.NoStation = NomsFichiersDonnéesMétéo.NoStation AND NomGroupe = '" & DoublerLesApostrophes(strNomStation) & "' AND Année = " & CStr(ANNÉE_COURANTE), dao.RecordsetTypeEnum.dbOpenSnapshot)
                        On Error GoTo 0

                        With rst

                            ' The group exists but has no station with file names for
                            ' ANNÉE_COURANTE. This is logged, with the year and group name, and
                            ' nothing is added.
                            If .BOF And .EOF Then

                                strMsg = ResolveResString(MÀJ_Msg31(gintLangue), "|1", CStr(ANNÉE_COURANTE), "|2", strNomStation)

                                ÉcrireTexteDansFichierLog(strMsg)
                                ÉcrireSéparateurMsgDansFichierLog()

                            Else

                                ' Rows are read from the first to the last. With no ORDER BY, the
                                ' order in which they arrive sets the order of the stations within
                                ' a group.
                                .MoveFirst()

                                Do While .EOF = False

                                    ' Eviter de répéter une station.

                                    Dim bTrouvé As Boolean

                                    ' The name is read before the duplicate check, because the
                                    ' check compares against it.
                                    strNomStation = .Fields("NomStation").Value

                                    ' Before the first station is added, the array is Nothing and
                                    ' cannot be looped, so that case is treated as not found.
                                    If IsNothing(mTabStationsPourRapSynthèse) Then
                                        bTrouvé = False
                                    Else

                                        bTrouvé = False

                                        For j = LBound(mTabStationsPourRapSynthèse) To UBound(mTabStationsPourRapSynthèse)

                                            ' Duplicates are detected by station name only. A
                                            ' station in several groups, or in a group and also
                                            ' selected alone, appears once.
                                            If mTabStationsPourRapSynthèse(j).nomStation = strNomStation Then
                                                bTrouvé = True
                                                Exit For
                                            End If

                                        Next j

                                    End If

                                    If bTrouvé = False Then

                                        ' x is shared by both loops, so the array stays contiguous
                                        ' from index 0.
                                        ReDim Preserve mTabStationsPourRapSynthèse(0 To x)

                                        mTabStationsPourRapSynthèse(x).nomStation = .Fields("NomStation").Value
                                        mTabStationsPourRapSynthèse(x).latitude = .Fields("Latitude").Value
                                        mTabStationsPourRapSynthèse(x).longitude = .Fields("Longitude").Value
                                        mTabStationsPourRapSynthèse(x).altitude = .Fields("Altitude").Value
                                        mTabStationsPourRapSynthèse(x).fuseauHoraire = .Fields("FuseauHoraire").Value
                                        mTabStationsPourRapSynthèse(x).nomFichMétéoDownloadé = .Fields("NomFichDonnéesMétéoBrutes").Value
                                        mTabStationsPourRapSynthèse(x).nomFichMétéoCipra = .Fields("NomFichDonnéesMétéoCipra").Value
                                        mTabStationsPourRapSynthèse(x).nomFichPrévMétéoDownloadé = .Fields("NomFichPrévMétéoBrutes").Value
                                        mTabStationsPourRapSynthèse(x).nomFichPrévMétéoCipra = .Fields("NomFichPrévMétéoCipra").Value
                                        mTabStationsPourRapSynthèse(x).nomFichNormales = .Fields("NomFichNormales").Value
                                        x = x + 1

                                    End If

                                    .MoveNext()

                                Loop

                            End If

                        End With

                    End If

                End With

                ' Closes the recordset held in rst at the end of every group: the station query
                ' when the group exists, or the group check when it does not.
                rst.Close()
            Next i

        End If

        If intNbStationsSélectionnées > 0 Then

            Dim bTrouvéStation As Boolean

            ' Individually selected stations are added after all group stations, so they come
            ' after them in the report columns unless they already appeared in a group.
            For i = LBound(gstrNomsStationsMétéoSélectionnées) To UBound(gstrNomsStationsMétéoSélectionnées)

                strNomStation = gstrNomsStationsMétéoSélectionnées(i)

                On Error GoTo ERREUR
                ' Looks up one station by name, joined to its file-name rows, for ANNÉE_COURANTE
                ' only.
                rst = bd.OpenRecordset("SELECT NomStation, Latitude, Longitude, Altitude, FuseauHoraire, NomFichDonnéesMétéoBrutes, NomFichDonnéesMétéoCipra, NomFichPrévMétéoBrutes, NomFichPrévMétéoCipra, NomFichNormales FROM StationMétéo INNER JOIN NomsFichiersDonnéesMétéo ON StationMétéo.NoStation = NomsFichiersDonnéesMétéo.NoStation WHERE NomStation = '" & DoublerLesApostrophes(strNomStation) & "' AND Année = " & CStr(ANNÉE_COURANTE), dao.RecordsetTypeEnum.dbOpenSnapshot)
                On Error GoTo 0

                With rst

                    ' The station has no file-name row for this year. It is logged, with the
                    ' station name and the year, and skipped.
                    If .BOF And .EOF Then

                        strMsg = ResolveResString(MÀJ_Msg32(gintLangue), "|1", strNomStation, "|2", CStr(ANNÉE_COURANTE))

                        ÉcrireTexteDansFichierLog(strMsg)
                        ÉcrireSéparateurMsgDansFichierLog()

                    Else

                        ' Only the first row returned for a station is used.
                        .MoveFirst()
                        ' Eviter de répéter une station.

                        If IsNothing(mTabStationsPourRapSynthèse) Then
                            bTrouvéStation = False
                        Else

                            bTrouvéStation = False
                            For j = LBound(mTabStationsPourRapSynthèse) To UBound(mTabStationsPourRapSynthèse)

                                If mTabStationsPourRapSynthèse(j).nomStation = strNomStation Then
                                    bTrouvéStation = True
                                    Exit For
                                End If

                            Next j

                        End If

                        If bTrouvéStation = False Then

                            ReDim Preserve mTabStationsPourRapSynthèse(0 To x)

                            mTabStationsPourRapSynthèse(x).nomStation = .Fields("NomStation").Value
                            mTabStationsPourRapSynthèse(x).latitude = .Fields("Latitude").Value
                            mTabStationsPourRapSynthèse(x).longitude = .Fields("Longitude").Value
                            mTabStationsPourRapSynthèse(x).altitude = .Fields("Altitude").Value
                            mTabStationsPourRapSynthèse(x).fuseauHoraire = .Fields("FuseauHoraire").Value
                            mTabStationsPourRapSynthèse(x).nomFichMétéoDownloadé = .Fields("NomFichDonnéesMétéoBrutes").Value
                            mTabStationsPourRapSynthèse(x).nomFichMétéoCipra = .Fields("NomFichDonnéesMétéoCipra").Value
                            mTabStationsPourRapSynthèse(x).nomFichPrévMétéoDownloadé = .Fields("NomFichPrévMétéoBrutes").Value
                            mTabStationsPourRapSynthèse(x).nomFichPrévMétéoCipra = .Fields("NomFichPrévMétéoCipra").Value
                            mTabStationsPourRapSynthèse(x).nomFichNormales = .Fields("NomFichNormales").Value
                            x = x + 1

                        End If

                    End If

                End With

                rst.Close()
            Next i

        End If

        ' The database is closed before the final count. On the error path, the handler closes it
        ' instead.
        FermerBdCipra(bd)

        If mTabStationsPourRapSynthèse Is Nothing Then
            intNbStationsSélectionnées = 0
        Else
            ' The final count includes stations from groups and those selected alone, after
            ' duplicates were removed.
            intNbStationsSélectionnées = mTabStationsPourRapSynthèse.GetLength(0)
        End If

        If intNbStationsSélectionnées > 0 Then
            InitTabStationsPourRapSynthèse = True
        Else
            ' No usable station remains. The message is logged and False makes MainRapportSynthèse
            ' stop before opening the report.
            strMsg = RAPPORT_SYNTHÈSE_Msg3(gintLangue)
            ÉcrireTexteDansFichierLog(strMsg)
            ÉcrireSéparateurMsgDansFichierLog()
            InitTabStationsPourRapSynthèse = False
        End If

        Exit Function

' Any query error ends the whole build. The stations gathered so far are left in the list, but
' False makes the caller stop.
ERREUR:

        strMsg = MSG_ERREUR(gintLangue) & vbNewLine & ResolveResString(MSG_ERREUR_NO(gintLangue), "|1", CStr(Err.Number)) & vbNewLine & Err.Description
        ÉcrireTexteDansFichierLog(strMsg)
        ÉcrireSéparateurMsgDansFichierLog()
        blnSuccès = False

        ' Closes the database that OuvrirBdCipra opened, so the error path also releases it.
        FermerBdCipra(bd)

        InitTabStationsPourRapSynthèse = blnSuccès

    End Function

    ''' <summary>
    ''' For gintOrganisme, reads the start date, method, base temperature and stades from the model
    ''' class, builds the temp files, and then writes the report section. The report routine deletes
    ''' those temp files, so each case must call a Calculer function followed by its Rapport
    ''' routine.
    ''' </summary>
    Private Sub MainGraphEtRapport()

        Dim intJJ As Integer
        Dim intMM As Integer
        Dim intHre As Integer
        Dim dateDébutModèle As Date
        Dim intNoMéthodeCumulThermique As EnumMéthodeCumulThermique

        ' Stays Nothing for any model that supplies no stade names, since
        ' TransférerStadesNomsEtValeursDansUdt leaves it unchanged then.
        Dim tabStades() As stadeOrganisme = Nothing
        Dim blnDonnéesDisponibles As Boolean
        ' The model classes return their arrays through untyped Array arguments, which are then
        ' assigned to typed arrays. stadesNoms1 and stadesValeurs1 are those untyped receivers.
        Dim stadesNoms1 As Array = Nothing, stadesNoms() As String = Nothing
        Dim stadesValeursMin() As Single = Nothing, stadesValeursMax() As Single = Nothing
        Dim stadesValeurs1 As Array = Nothing
        Dim sngTBase As Single
        ' Receivers for the models that return separate min and max stade arrays. Only the
        ' PÊCHER_MICH case uses them.
        Dim tmpStadesValeursMin As Array = Nothing, tmpStadesValeursMax As Array = Nothing

        Select Case gintOrganisme

            Case EnumOrganisme.gintPOMMIER_CARPO
                With New AAC_Pomme10.clsCarpocapseDJClass
                    ' Every degree-day model class exposes its start day and month, accumulation
                    ' method and base temperature. Those are read from a fresh instance before the
                    ' computation starts.
                    intJJ = .JourDébutModèle : intMM = .MoisDébutModèle : intNoMéthodeCumulThermique = .MéthodeDegJour : sngTBase = .TBase
                    ' gintLangue picks the language of the stade names printed in section 1.
                    .StadesNoms(gintLangue, stadesNoms1) : stadesNoms = stadesNoms1
                    .StadesValeurs(stadesValeurs1) : stadesValeursMin = stadesValeurs1
                End With

                ' A start day and month that are both 0 mean there is no fixed start, and the
                ' default Date is passed. Any other pair must form a valid date in ANNÉE_COURANTE,
                ' or New Date throws.
                If intJJ = 0 And intMM = 0 Then dateDébutModèle = Nothing Else dateDébutModèle = New Date(ANNÉE_COURANTE, intMM, intJJ)
                ' The min array is also passed as max, so each stade has valeurMin = valeurMax and
                ' prints as a single value.
                TransférerStadesNomsEtValeursDansUdt(stadesNoms, stadesValeursMin, stadesValeursMin, tabStades)
                blnDonnéesDisponibles = CalculerInsecteDjOuPhénoDj(dateDébutModèle, NORMALES_MÉTÉO)
                ' Writes the section and then deletes the temp files, so this call must follow the
                ' Calculer call and use its result.
                RapportSynthèseInsecteDjOuPhénoDj(intNoMéthodeCumulThermique, sngTBase, tabStades, blnDonnéesDisponibles)


            Case EnumOrganisme.gintPOMMIER_CHARANPRUNE
                With New AAC_Pomme10.clsCharançonPruneClass
                    ' This hourly model supplies a start hour instead of a method and base
                    ' temperature. The hour is passed on to CalculerPommierCharanPrune.
                    intJJ = .JourDébutModèle : intMM = .MoisDébutModèle : intHre = .HeureDébutModèle
                    .StadesNoms(gintLangue, stadesNoms1) : stadesNoms = stadesNoms1
                    .StadesValeurs(stadesValeurs1) : stadesValeursMin = stadesValeurs1
                End With

                If intJJ = 0 And intMM = 0 Then dateDébutModèle = Nothing Else dateDébutModèle = New Date(ANNÉE_COURANTE, intMM, intJJ)
                TransférerStadesNomsEtValeursDansUdt(stadesNoms, stadesValeursMin, stadesValeursMin, tabStades)
                blnDonnéesDisponibles = CalculerPommierCharanPrune(dateDébutModèle, intHre, NORMALES_MÉTÉO)
                RapportSynthèsePommierCharanPrune(blnDonnéesDisponibles)

            ' Every degree-day case that follows uses the same steps as the first case, with only
            ' the model class changing. They all share CalculerInsecteDjOuPhénoDj and
            ' RapportSynthèseInsecteDjOuPhénoDj.
            Case EnumOrganisme.gintPOMMIER_HOPLOCAMPE
                With New AAC_Pomme10.clsHoplocampeClass
                    intJJ = .JourDébutModèle : intMM = .MoisDébutModèle : intNoMéthodeCumulThermique = .MéthodeDegJour : sngTBase = .TBase
                    .StadesNoms(gintLangue, stadesNoms1) : stadesNoms = stadesNoms1
                    .StadesValeurs(stadesValeurs1) : stadesValeursMin = stadesValeurs1
                End With

                If intJJ = 0 And intMM = 0 Then dateDébutModèle = Nothing Else dateDébutModèle = New Date(ANNÉE_COURANTE, intMM, intJJ)
                TransférerStadesNomsEtValeursDansUdt(stadesNoms, stadesValeursMin, stadesValeursMin, tabStades)
                blnDonnéesDisponibles = CalculerInsecteDjOuPhénoDj(dateDébutModèle, NORMALES_MÉTÉO)
                RapportSynthèseInsecteDjOuPhénoDj(intNoMéthodeCumulThermique, sngTBase, tabStades, blnDonnéesDisponibles)

            Case EnumOrganisme.gintPOMMIER_MINEUSEMARB
                With New AAC_Pomme10.clsMineuseMarbréeClass
                    intJJ = .JourDébutModèle : intMM = .MoisDébutModèle : intNoMéthodeCumulThermique = .MéthodeDegJour : sngTBase = .TBase
                    .StadesNoms(gintLangue, stadesNoms1) : stadesNoms = stadesNoms1
                    .StadesValeurs(stadesValeurs1) : stadesValeursMin = stadesValeurs1
                End With

                If intJJ = 0 And intMM = 0 Then dateDébutModèle = Nothing Else dateDébutModèle = New Date(ANNÉE_COURANTE, intMM, intJJ)
                TransférerStadesNomsEtValeursDansUdt(stadesNoms, stadesValeursMin, stadesValeursMin, tabStades)
                blnDonnéesDisponibles = CalculerInsecteDjOuPhénoDj(dateDébutModèle, NORMALES_MÉTÉO)
                RapportSynthèseInsecteDjOuPhénoDj(intNoMéthodeCumulThermique, sngTBase, tabStades, blnDonnéesDisponibles)


            Case EnumOrganisme.gintPOMMIER_MOUCHE
                With New AAC_Pomme10.clsMoucheClass
                    intJJ = .JourDébutModèle : intMM = .MoisDébutModèle : intNoMéthodeCumulThermique = .MéthodeDegJour : sngTBase = .TBase
                    .StadesNoms(gintLangue, stadesNoms1) : stadesNoms = stadesNoms1
                    .StadesValeurs(stadesValeurs1) : stadesValeursMin = stadesValeurs1
                End With

                If intJJ = 0 And intMM = 0 Then dateDébutModèle = Nothing Else dateDébutModèle = New Date(ANNÉE_COURANTE, intMM, intJJ)
                TransférerStadesNomsEtValeursDansUdt(stadesNoms, stadesValeursMin, stadesValeursMin, tabStades)
                blnDonnéesDisponibles = CalculerInsecteDjOuPhénoDj(dateDébutModèle, NORMALES_MÉTÉO)
                RapportSynthèseInsecteDjOuPhénoDj(intNoMéthodeCumulThermique, sngTBase, tabStades, blnDonnéesDisponibles)

            Case EnumOrganisme.gintPOMMIER_NOCTUELLEFRUITVERT
                With New AAC_Pomme10.clsNoctuelleFruitVertClass
                    intJJ = .JourDébutModèle : intMM = .MoisDébutModèle : intNoMéthodeCumulThermique = .MéthodeDegJour : sngTBase = .TBase
                    .StadesNoms(gintLangue, stadesNoms1) : stadesNoms = stadesNoms1
                    .StadesValeurs(stadesValeurs1) : stadesValeursMin = stadesValeurs1
                End With

                If intJJ = 0 And intMM = 0 Then dateDébutModèle = Nothing Else dateDébutModèle = New Date(ANNÉE_COURANTE, intMM, intJJ)
                TransférerStadesNomsEtValeursDansUdt(stadesNoms, stadesValeursMin, stadesValeursMin, tabStades)
                blnDonnéesDisponibles = CalculerInsecteDjOuPhénoDj(dateDébutModèle, NORMALES_MÉTÉO)
                RapportSynthèseInsecteDjOuPhénoDj(intNoMéthodeCumulThermique, sngTBase, tabStades, blnDonnéesDisponibles)

            Case EnumOrganisme.gintPOMMIER_PUNAISETER
                With New AAC_Pomme10.clsPunaiseTerneClass
                    intJJ = .JourDébutModèle : intMM = .MoisDébutModèle : intNoMéthodeCumulThermique = .MéthodeDegJour : sngTBase = .TBase
                    .StadesNoms(gintLangue, stadesNoms1) : stadesNoms = stadesNoms1
                    .StadesValeurs(stadesValeurs1) : stadesValeursMin = stadesValeurs1
                End With

                If intJJ = 0 And intMM = 0 Then dateDébutModèle = Nothing Else dateDébutModèle = New Date(ANNÉE_COURANTE, intMM, intJJ)
                TransférerStadesNomsEtValeursDansUdt(stadesNoms, stadesValeursMin, stadesValeursMin, tabStades)
                blnDonnéesDisponibles = CalculerInsecteDjOuPhénoDj(dateDébutModèle, NORMALES_MÉTÉO)
                RapportSynthèseInsecteDjOuPhénoDj(intNoMéthodeCumulThermique, sngTBase, tabStades, blnDonnéesDisponibles)

            Case EnumOrganisme.gintPOMMIER_SÉSIECORNOUILLER
                With New AAC_Pomme10.clsSésieCornouillerClass
                    intJJ = .JourDébutModèle : intMM = .MoisDébutModèle : intNoMéthodeCumulThermique = .MéthodeDegJour : sngTBase = .TBase
                    .StadesNoms(gintLangue, stadesNoms1) : stadesNoms = stadesNoms1
                    .StadesValeurs(stadesValeurs1) : stadesValeursMin = stadesValeurs1
                End With

                If intJJ = 0 And intMM = 0 Then dateDébutModèle = Nothing Else dateDébutModèle = New Date(ANNÉE_COURANTE, intMM, intJJ)
                TransférerStadesNomsEtValeursDansUdt(stadesNoms, stadesValeursMin, stadesValeursMin, tabStades)
                blnDonnéesDisponibles = CalculerInsecteDjOuPhénoDj(dateDébutModèle, NORMALES_MÉTÉO)
                RapportSynthèseInsecteDjOuPhénoDj(intNoMéthodeCumulThermique, sngTBase, tabStades, blnDonnéesDisponibles)

            Case EnumOrganisme.gintPOMMIER_TÉTRAROU
                With New AAC_Pomme10.clsTétranyqueRougeClass
                    intJJ = .JourDébutModèle : intMM = .MoisDébutModèle : intNoMéthodeCumulThermique = .MéthodeDegJour : sngTBase = .TBase
                    .StadesNoms(gintLangue, stadesNoms1) : stadesNoms = stadesNoms1
                    .StadesValeurs(stadesValeurs1) : stadesValeursMin = stadesValeurs1
                End With

                If intJJ = 0 And intMM = 0 Then dateDébutModèle = Nothing Else dateDébutModèle = New Date(ANNÉE_COURANTE, intMM, intJJ)
                TransférerStadesNomsEtValeursDansUdt(stadesNoms, stadesValeursMin, stadesValeursMin, tabStades)
                blnDonnéesDisponibles = CalculerInsecteDjOuPhénoDj(dateDébutModèle, NORMALES_MÉTÉO)
                RapportSynthèseInsecteDjOuPhénoDj(intNoMéthodeCumulThermique, sngTBase, tabStades, blnDonnéesDisponibles)

            Case EnumOrganisme.gintPOMMIER_TORDBANDESOBL
                With New AAC_Pomme10.clsTordeuseBandesObliqClass
                    intJJ = .JourDébutModèle : intMM = .MoisDébutModèle : intNoMéthodeCumulThermique = .MéthodeDegJour : sngTBase = .TBase
                    .StadesNoms(gintLangue, stadesNoms1) : stadesNoms = stadesNoms1
                    .StadesValeurs(stadesValeurs1) : stadesValeursMin = stadesValeurs1
                End With

                If intJJ = 0 And intMM = 0 Then dateDébutModèle = Nothing Else dateDébutModèle = New Date(ANNÉE_COURANTE, intMM, intJJ)
                TransférerStadesNomsEtValeursDansUdt(stadesNoms, stadesValeursMin, stadesValeursMin, tabStades)
                blnDonnéesDisponibles = CalculerInsecteDjOuPhénoDj(dateDébutModèle, NORMALES_MÉTÉO)
                RapportSynthèseInsecteDjOuPhénoDj(intNoMéthodeCumulThermique, sngTBase, tabStades, blnDonnéesDisponibles)


            Case EnumOrganisme.gintPOMMIER_TORDBANDESROU
                With New AAC_Pomme10.clsTordeuseBandesRougesClass
                    intJJ = .JourDébutModèle : intMM = .MoisDébutModèle : intNoMéthodeCumulThermique = .MéthodeDegJour : sngTBase = .TBase
                    .StadesNoms(gintLangue, stadesNoms1) : stadesNoms = stadesNoms1
                    .StadesValeurs(stadesValeurs1) : stadesValeursMin = stadesValeurs1
                End With

                If intJJ = 0 And intMM = 0 Then dateDébutModèle = Nothing Else dateDébutModèle = New Date(ANNÉE_COURANTE, intMM, intJJ)
                TransférerStadesNomsEtValeursDansUdt(stadesNoms, stadesValeursMin, stadesValeursMin, tabStades)
                blnDonnéesDisponibles = CalculerInsecteDjOuPhénoDj(dateDébutModèle, NORMALES_MÉTÉO)
                RapportSynthèseInsecteDjOuPhénoDj(intNoMéthodeCumulThermique, sngTBase, tabStades, blnDonnéesDisponibles)

            Case EnumOrganisme.gintPOMMIER_TORD
                With New AAC_Pomme10.clsTordeuseClass
                    intJJ = .JourDébutModèle : intMM = .MoisDébutModèle : intNoMéthodeCumulThermique = .MéthodeDegJour : sngTBase = .TBase
                    .StadesNoms(gintLangue, stadesNoms1) : stadesNoms = stadesNoms1
                    .StadesValeurs(stadesValeurs1) : stadesValeursMin = stadesValeurs1
                End With

                If intJJ = 0 And intMM = 0 Then dateDébutModèle = Nothing Else dateDébutModèle = New Date(ANNÉE_COURANTE, intMM, intJJ)
                TransférerStadesNomsEtValeursDansUdt(stadesNoms, stadesValeursMin, stadesValeursMin, tabStades)
                blnDonnéesDisponibles = CalculerInsecteDjOuPhénoDj(dateDébutModèle, NORMALES_MÉTÉO)
                RapportSynthèseInsecteDjOuPhénoDj(intNoMéthodeCumulThermique, sngTBase, tabStades, blnDonnéesDisponibles)

            Case EnumOrganisme.gintPOMMIER_TORD_ORIENT_PÊCHER_MICH
                With New AAC_Pomme10.clsTordOrientPêcherMichClass
                    intJJ = .JourDébutModèle : intMM = .MoisDébutModèle : intNoMéthodeCumulThermique = .MéthodeDegJour : sngTBase = .TBase
                    .StadesNoms(gintLangue, stadesNoms1) : stadesNoms = stadesNoms1
                    ' This model supplies separate min and max arrays, so its stades print as
                    ' ranges.
                    .StadesValeurs(tmpStadesValeursMin, tmpStadesValeursMax) : stadesValeursMin = tmpStadesValeursMin : stadesValeursMax = tmpStadesValeursMax
                End With

                If intJJ = 0 And intMM = 0 Then dateDébutModèle = Nothing Else dateDébutModèle = New Date(ANNÉE_COURANTE, intMM, intJJ)
                ' Here max differs from min, unlike the other degree-day cases, so the labels
                ' print as ranges.
                TransférerStadesNomsEtValeursDansUdt(stadesNoms, stadesValeursMin, stadesValeursMax, tabStades)
                blnDonnéesDisponibles = CalculerInsecteDjOuPhénoDj(dateDébutModèle, NORMALES_MÉTÉO)
                RapportSynthèseInsecteDjOuPhénoDj(intNoMéthodeCumulThermique, sngTBase, tabStades, blnDonnéesDisponibles)


            Case EnumOrganisme.gintPOMMIER_TAV_MILLS
                With New AAC_Pomme10.clsTavelureMillsClass
                    ' The start hour read here is passed to CalculerPommierTavMills, which never
                    ' requests normals.
                    intJJ = .JourDébutModèle : intMM = .MoisDébutModèle : intHre = .HeureDébutModèle
                    .StadesNoms(gintLangue, stadesNoms1) : stadesNoms = stadesNoms1
                    .StadesValeurs(stadesValeurs1) : stadesValeursMin = stadesValeurs1
                End With

                If intJJ = 0 And intMM = 0 Then dateDébutModèle = Nothing Else dateDébutModèle = New Date(ANNÉE_COURANTE, intMM, intJJ)
                TransférerStadesNomsEtValeursDansUdt(stadesNoms, stadesValeursMin, stadesValeursMin, tabStades)
                blnDonnéesDisponibles = CalculerPommierTavMills(dateDébutModèle, intHre)
                ' This report routine receives tabStades along with the availability flag.
                RapportSynthèsePommierTavMills(tabStades, blnDonnéesDisponibles)

            Case EnumOrganisme.gintPOMMIER_TAV_STARNAUD
                With New AAC_Pomme10.clsTavelureStArnaudClass
                    intJJ = .JourDébutModèle : intMM = .MoisDébutModèle : intHre = .HeureDébutModèle
                End With

                If intJJ = 0 And intMM = 0 Then dateDébutModèle = Nothing Else dateDébutModèle = New Date(ANNÉE_COURANTE, intMM, intJJ)
                ' No stades are read for this model. stadesNoms is Nothing, so tabStades stays
                ' Nothing, and this model's report routine does not take it.
                TransférerStadesNomsEtValeursDansUdt(stadesNoms, stadesValeursMin, stadesValeursMin, tabStades)
                blnDonnéesDisponibles = CalculerPommierTavStArnaud(dateDébutModèle, intHre)
                RapportSynthèsePommierTavStArnaud(blnDonnéesDisponibles)

            Case EnumOrganisme.gintPOMMIER_TAV_AAC_IRDA
                With New AAC_Pomme10.clsTavelureAacIrdaClass
                    intJJ = .JourDébutModèle : intMM = .MoisDébutModèle : intHre = .HeureDébutModèle
                    .StadesNoms(gintLangue, stadesNoms1) : stadesNoms = stadesNoms1
                    .StadesValeurs(stadesValeurs1) : stadesValeursMin = stadesValeurs1
                End With

                If intJJ = 0 And intMM = 0 Then dateDébutModèle = Nothing Else dateDébutModèle = New Date(ANNÉE_COURANTE, intMM, intJJ)
                TransférerStadesNomsEtValeursDansUdt(stadesNoms, stadesValeursMin, stadesValeursMin, tabStades)
                ' This is the only disease model whose Calculer function receives NORMALES_MÉTÉO.
                blnDonnéesDisponibles = CalculerPommierTavAacIrda(dateDébutModèle, intHre, NORMALES_MÉTÉO)
                RapportSynthèsePommierTavAacIrda(tabStades, blnDonnéesDisponibles)


            Case EnumOrganisme.gintPOMMIER_MCINTOSH_PHÉNO_DJ
                With New AAC_Pomme10.clsPhénoMcIntoshDJClass
                    intJJ = .JourDébutModèle : intMM = .MoisDébutModèle : intNoMéthodeCumulThermique = .MéthodeDegJour : sngTBase = .TBase
                    .StadesNoms(gintLangue, stadesNoms1) : stadesNoms = stadesNoms1
                    .StadesValeurs(stadesValeurs1) : stadesValeursMin = stadesValeurs1
                End With

                If intJJ = 0 And intMM = 0 Then dateDébutModèle = Nothing Else dateDébutModèle = New Date(ANNÉE_COURANTE, intMM, intJJ)
                TransférerStadesNomsEtValeursDansUdt(stadesNoms, stadesValeursMin, stadesValeursMin, tabStades)
                blnDonnéesDisponibles = CalculerInsecteDjOuPhénoDj(dateDébutModèle, NORMALES_MÉTÉO)
                RapportSynthèseInsecteDjOuPhénoDj(intNoMéthodeCumulThermique, sngTBase, tabStades, blnDonnéesDisponibles)


            Case EnumOrganisme.gintPOMMIER_BRUNISSEMENT
                With New AAC_Pomme10.clsBrunisVasculaireClass
                    ' Only the start day and month are read for browning. The model needs no start
                    ' hour, method or base temperature here.
                    intJJ = .JourDébutModèle : intMM = .MoisDébutModèle
                End With

                If intJJ = 0 And intMM = 0 Then dateDébutModèle = Nothing Else dateDébutModèle = New Date(ANNÉE_COURANTE, intMM, intJJ)
                ' No stades are read for browning either, so tabStades stays Nothing.
                TransférerStadesNomsEtValeursDansUdt(stadesNoms, stadesValeursMin, stadesValeursMin, tabStades)
                blnDonnéesDisponibles = CalculerPommierBrunis(dateDébutModèle)
                RapportSynthèsePommierBrunis(blnDonnéesDisponibles)

        End Select

    End Sub

    ''' <summary>
    ''' Entry point of the report. The order of the Adds below sets the order of the report
    ''' sections. If no organism or no station is available, this logs and exits without opening the
    ''' report.
    ''' </summary>
    Public Sub MainRapportSynthèse()

        Dim blnSuccès As Boolean
        Dim arlListeOrganismes As New Collection
        Dim noOrganisme As EnumOrganisme
        Dim intOrganisme As Integer

        ' The wait cursor and the progress form are set before any work starts. DoEvents and
        ' Refresh let the form repaint before the long computation.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        gFormExécutionAutomatique.Label1.Text = PRODUCTION_RAPPORT_SYNTHÈSE(gintLangue)
        ' Resets the progress bar from any earlier run. Its maximum is set later, once the number
        ' of organisms is known.
        gFormExécutionAutomatique.ProgressBar1.Value = 0
        gFormExécutionAutomatique.Label2.Text = ""
        Application.DoEvents()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        gFormExécutionAutomatique.Refresh()

        ÉcrireTexteDansFichierLog(PRODUCTION_RAPPORT_SYNTHÈSE(gintLangue))
        ÉcrireSéparateurMsgDansFichierLog()

        gintCulture = EnumCulture.gintPOMMIER

        ' The report path is copied once into a local variable and passed to
        ' OuvrirRapportSynthèse.
        Dim strPathEtNomFichRapSynthèse As String = gstrPathEtNomFichRapportSynthèse

        ' Read once per run. It applies to every model that accepts normals.
        NORMALES_MÉTÉO = FichCipraIniLireValeurNormalesMétéo()

        ' Each selection flag adds its organism at most once. The insects come first, then the two
        ' other models, then the three diseases, and that order is the order of the report.
        If gblnInsecte1 = True Then arlListeOrganismes.Add(EnumOrganisme.gintPOMMIER_CARPO)
        If gblnInsecte2 = True Then arlListeOrganismes.Add(EnumOrganisme.gintPOMMIER_CHARANPRUNE)
        If gblnInsecte3 = True Then arlListeOrganismes.Add(EnumOrganisme.gintPOMMIER_HOPLOCAMPE)
        If gblnInsecte4 = True Then arlListeOrganismes.Add(EnumOrganisme.gintPOMMIER_MINEUSEMARB)
        If gblnInsecte5 = True Then arlListeOrganismes.Add(EnumOrganisme.gintPOMMIER_MOUCHE)
        If gblnInsecte6 = True Then arlListeOrganismes.Add(EnumOrganisme.gintPOMMIER_NOCTUELLEFRUITVERT)
        If gblnInsecte7 = True Then arlListeOrganismes.Add(EnumOrganisme.gintPOMMIER_PUNAISETER)
        If gblnInsecte8 = True Then arlListeOrganismes.Add(EnumOrganisme.gintPOMMIER_SÉSIECORNOUILLER)
        If gblnInsecte9 = True Then arlListeOrganismes.Add(EnumOrganisme.gintPOMMIER_TÉTRAROU)
        If gblnInsecte10 = True Then arlListeOrganismes.Add(EnumOrganisme.gintPOMMIER_TORDBANDESOBL)
        If gblnInsecte11 = True Then arlListeOrganismes.Add(EnumOrganisme.gintPOMMIER_TORDBANDESROU)
        If gblnInsecte12 = True Then arlListeOrganismes.Add(EnumOrganisme.gintPOMMIER_TORD)
        If gblnInsecte13 = True Then arlListeOrganismes.Add(EnumOrganisme.gintPOMMIER_TORD_ORIENT_PÊCHER_MICH)

        If gblnAutre1 = True Then arlListeOrganismes.Add(EnumOrganisme.gintPOMMIER_MCINTOSH_PHÉNO_DJ)
        If gblnAutre2 = True Then arlListeOrganismes.Add(EnumOrganisme.gintPOMMIER_BRUNISSEMENT)

        If gblnMaladie1 = True Then arlListeOrganismes.Add(EnumOrganisme.gintPOMMIER_TAV_MILLS)
        If gblnMaladie2 = True Then arlListeOrganismes.Add(EnumOrganisme.gintPOMMIER_TAV_STARNAUD)
        If gblnMaladie3 = True Then arlListeOrganismes.Add(EnumOrganisme.gintPOMMIER_TAV_AAC_IRDA)

        ' When nothing is selected, the run is logged and ends before any database access or
        ' report file is created.
        If arlListeOrganismes.Count = 0 Then
            ÉcrireTexteDansFichierLog(RAPPORT_SYNTHÈSE_Msg2(gintLangue))
            ÉcrireSéparateurMsgDansFichierLog()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        ' Fills mTabStationsPourRapSynthèse. On False the reason is already logged, and the run
        ' stops without creating a report.
        blnSuccès = InitTabStationsPourRapSynthèse()

        If blnSuccès = False Then
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        Dim blnDonnéePommier As Boolean
        blnDonnéePommier = False

        ' Scans the selected organisms only to decide the degree-day legend. The loop stops at the
        ' first match.
        For Each noOrganisme In arlListeOrganismes

            Select Case noOrganisme
                ' The degree-day legend is printed only when at least one degree-day model is
                ' selected. Browning alone does not trigger it.
                Case EnumOrganisme.gintPOMMIER_CARPO, EnumOrganisme.gintPOMMIER_HOPLOCAMPE, EnumOrganisme.gintPOMMIER_MINEUSEMARB, EnumOrganisme.gintPOMMIER_MOUCHE, EnumOrganisme.gintPOMMIER_NOCTUELLEFRUITVERT, EnumOrganisme.gintPOMMIER_PUNAISETER, EnumOrganisme.gintPOMMIER_SÉSIECORNOUILLER, EnumOrganisme.gintPOMMIER_TÉTRAROU, EnumOrganisme.gintPOMMIER_TORDBANDESOBL, EnumOrganisme.gintPOMMIER_TORDBANDESROU, EnumOrganisme.gintPOMMIER_TORD, EnumOrganisme.gintPOMMIER_TORD_ORIENT_PÊCHER_MICH, EnumOrganisme.gintPOMMIER_MCINTOSH_PHÉNO_DJ
                    blnDonnéePommier = True : Exit For
                ' Browning matches this empty case, so it leaves the legend flag unchanged.
                Case EnumOrganisme.gintPOMMIER_BRUNISSEMENT
            End Select
        Next

        Dim blnSuccèsRapSynt As Boolean

        ' The legend flag is passed so the header lists the degree-day abbreviation only when a
        ' degree-day section will follow.
        blnSuccèsRapSynt = OuvrirRapportSynthèse(strPathEtNomFichRapSynthèse, blnDonnéePommier)

        If blnSuccèsRapSynt = True Then

            intOrganisme = 0

            gFormExécutionAutomatique.ProgressBar1.Minimum = 0
            ' The maximum equals the number of organisms, so the bar is full when the last
            ' organism starts.
            gFormExécutionAutomatique.ProgressBar1.Maximum = arlListeOrganismes.Count

            For Each noOrganisme In arlListeOrganismes

                ' intOrganisme counts organisms from 1 and feeds the progress bar.
                intOrganisme = intOrganisme + 1
                gFormExécutionAutomatique.ProgressBar1.Value = intOrganisme
                gFormExécutionAutomatique.Label2.Text = NomOrganisme(noOrganisme) & "..."
                Application.DoEvents()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                gFormExécutionAutomatique.Refresh()

                ÉcrireTexteDansFichierLog(NomOrganisme(noOrganisme) & "...")
                ÉcrireSéparateurMsgDansFichierLog()

                ' Each Calculer function shrinks gTabStationsMétéoChoisies to the stations that
                ' had data, so the full list must be restored before every organism.
                Erase gTabStationsMétéoChoisies

                ' mTabStationsPourRapSynthèse is not empty here, because
                ' InitTabStationsPourRapSynthèse returned True.
                ReDim gTabStationsMétéoChoisies(0 To UBound(mTabStationsPourRapSynthèse))

                ' x is local to this loop body and only copies the full station list into the
                ' chosen list.
                Dim x As Integer

                ' The copy starts from the full list built once per run, so an organism's station
                ' filtering never affects the next organism.
                For x = LBound(mTabStationsPourRapSynthèse) To UBound(mTabStationsPourRapSynthèse)
                    gTabStationsMétéoChoisies(x) = mTabStationsPourRapSynthèse(x)
                Next x

                gintOrganisme = noOrganisme
                ' Runs both the computation and the report section for gintOrganisme. The temp
                ' files are deleted before the next organism starts.
                MainGraphEtRapport()

            Next

            ' The report is closed only when it was opened.
            FermerRapportSynthèse()

        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Turns the crop value into the localised crop name shown before the organism in section
    ''' headings.
    ''' </summary>
    Private Function NomCulture(ByVal noCulture As EnumCulture) As String

        Select Case noCulture
            Case EnumCulture.gintPOMMIER : NomCulture = res_POMMIER(gintLangue)
            Case Else : NomCulture = "ERREUR"
        End Select

    End Function

    ''' <summary>
    ''' Turns an organism value into its localised name. The name is used for the progress label,
    ''' the log and the section heading, and any unlisted value gives "ERREUR".
    ''' </summary>
    Private Function NomOrganisme(ByVal noOrganisme As EnumOrganisme) As String

        Select Case noOrganisme
            Case EnumOrganisme.gintPOMMIER_CARPO : NomOrganisme = res_POMMIER_CARPO(gintLangue)
            Case EnumOrganisme.gintPOMMIER_CHARANPRUNE : NomOrganisme = res_POMMIER_CHARANPRUNE(gintLangue)
            Case EnumOrganisme.gintPOMMIER_HOPLOCAMPE : NomOrganisme = res_POMMIER_HOPLOCAMPE(gintLangue)
            Case EnumOrganisme.gintPOMMIER_MINEUSEMARB : NomOrganisme = res_POMMIER_MINEUSEMARB(gintLangue)
            Case EnumOrganisme.gintPOMMIER_MOUCHE : NomOrganisme = res_POMMIER_MOUCHE(gintLangue)
            Case EnumOrganisme.gintPOMMIER_NOCTUELLEFRUITVERT : NomOrganisme = res_POMMIER_NOCTUELLEFRUITVERT(gintLangue)
            Case EnumOrganisme.gintPOMMIER_PUNAISETER : NomOrganisme = res_POMMIER_PUNAISETER(gintLangue)
            Case EnumOrganisme.gintPOMMIER_SÉSIECORNOUILLER : NomOrganisme = res_POMMIER_SÉSIECORNOUILLER(gintLangue)
            Case EnumOrganisme.gintPOMMIER_TÉTRAROU : NomOrganisme = res_POMMIER_TÉTRAROU(gintLangue)
            Case EnumOrganisme.gintPOMMIER_TORDBANDESOBL : NomOrganisme = res_POMMIER_TORDBANDESOBL(gintLangue)
            Case EnumOrganisme.gintPOMMIER_TORDBANDESROU : NomOrganisme = res_POMMIER_TORDBANDESROU(gintLangue)
            Case EnumOrganisme.gintPOMMIER_TORD : NomOrganisme = res_POMMIER_TORD(gintLangue)
            Case EnumOrganisme.gintPOMMIER_TORD_ORIENT_PÊCHER_MICH : NomOrganisme = res_POMMIER_TORD_ORIENT_PÊCHER_MICH(gintLangue)
            Case EnumOrganisme.gintPOMMIER_TAV_MILLS : NomOrganisme = res_POMMIER_TAV_MILLS(gintLangue)
            Case EnumOrganisme.gintPOMMIER_TAV_STARNAUD : NomOrganisme = res_POMMIER_TAV_STARNAUD(gintLangue)
            Case EnumOrganisme.gintPOMMIER_TAV_AAC_IRDA : NomOrganisme = res_POMMIER_TAV_AAC_IRDA(gintLangue)
            Case EnumOrganisme.gintPOMMIER_MCINTOSH_PHÉNO_DJ : NomOrganisme = res_POMMIER_PHÉN_MCINTOSH(gintLangue)
            Case EnumOrganisme.gintPOMMIER_BRUNISSEMENT : NomOrganisme = res_POMMIER_BRUNISSEMENT(gintLangue)
            Case Else : NomOrganisme = "ERREUR"
        End Select

    End Function

    ''' <summary>
    ''' The count used to size the report tables. It is 0 after a Calculer function kept no station.
    ''' </summary>
    Private Function ObtenirNombreStationsMétéoChoisiesNiveauGlobal() As Integer


        Dim intNbStations As Integer
        intNbStations = 0
        On Error Resume Next ' ** Prévoir le cas où il n'y a aucune station.
        ' With stations 0 to 2 this gives 3. An erased array makes UBound raise an error, which is
        ' skipped, so the count stays 0.
        intNbStations = UBound(gTabStationsMétéoChoisies) - LBound(gTabStationsMétéoChoisies) + 1
        On Error GoTo 0
        ObtenirNombreStationsMétéoChoisiesNiveauGlobal = intNbStations

    End Function

    ''' <summary>
    ''' Stations are numbered from 0 but the Collection is numbered from 1, so station i maps to
    ''' item i + 1. This pairing holds only because each Calculer function adds a temp file to
    ''' colFichiersTmpNiveauGlobal exactly when it appends the station to the rebuilt
    ''' gTabStationsMétéoChoisies, and both happen in the same order.
    ''' </summary>
    Private Function ObtenirNuméroFichierTmpNiveauGlobal(ByVal no As Integer) As Integer

        ' Station 0 maps to collection item 1, station 4 to item 5.
        no = no + 1

        Dim strGlobal As String
        Dim posCaractèreSéparateur As Integer
        ' An Integer index selects by position in the Collection, so the result depends on the
        ' order of the Adds.
        strGlobal = colFichiersTmpNiveauGlobal(no)
        posCaractèreSéparateur = InStr(1, strGlobal, CARACTÈRE_SÉPARATEUR)
        ' Only the text before the first space is the file number. The path after it may itself
        ' contain spaces.
        ObtenirNuméroFichierTmpNiveauGlobal = CInt(Mid$(strGlobal, 1, posCaractèreSéparateur - 1))

    End Function

    ''' <summary>
    ''' Output mode replaces any existing file, and LockReadWrite keeps other processes from opening
    ''' it while it is being written. Any open failure is logged and returns False.
    ''' </summary>
    Private Function OuvrirRapportSynthèse(ByVal pathEtNomFichRapSynthèse As String, ByVal légendeDJ As Boolean) As Boolean

        Dim strMsg As String

        ' FreeFile picks the next unused file number. That number stays in the shared
        ' noFichRapSynthèse for all report routines.
        noFichRapSynthèse = FreeFile()
        ' Resume Next lets the Select below inspect Err.Number from FileOpen instead of jumping to
        ' a handler.
        On Error Resume Next
        FileOpen(noFichRapSynthèse, pathEtNomFichRapSynthèse, OpenMode.Output, OpenAccess.Default, OpenShare.LockReadWrite)
        Select Case Err.Number
            ' No error: the report is open, and the header is printed below.
            Case 0
                OuvrirRapportSynthèse = True
            Case 70 ' Permission denied
                strMsg = MSG_ERREUR(gintLangue) & vbNewLine & pathEtNomFichRapSynthèse & vbNewLine & MSG_FICHIER_ACCÈS_REFUSÉ(gintLangue)
                ÉcrireTexteDansFichierLog(strMsg)
                ÉcrireSéparateurMsgDansFichierLog()
                ' On any failure the function returns False, nothing is printed, and
                ' MainRapportSynthèse skips all sections and does not close the report.
                OuvrirRapportSynthèse = False
            ' Error 75 is the runtime's path or file access error.
            Case 75
                strMsg = MSG_ERREUR(gintLangue) & vbNewLine & pathEtNomFichRapSynthèse & vbNewLine & ERR_FICHIER_PROTÉGÉ(gintLangue)
                ÉcrireTexteDansFichierLog(strMsg)
                ÉcrireSéparateurMsgDansFichierLog()
                OuvrirRapportSynthèse = False
            Case Else
                strMsg = MSG_ERREUR(gintLangue) & vbNewLine & ResolveResString(MSG_ERREUR_NO(gintLangue), "|1", CStr(Err.Number)) & vbNewLine & Err.Description
                ÉcrireTexteDansFichierLog(strMsg)
                ÉcrireSéparateurMsgDansFichierLog()
                OuvrirRapportSynthèse = False
        End Select
        On Error GoTo 0

        If OuvrirRapportSynthèse = True Then

            ' The title line holds the system date and time, four spaces, the localised title and
            ' ANNÉE_COURANTE.
            PrintLine(noFichRapSynthèse, DateHeureDuSystème() & Space(4) & RAP_O_RapSyntTitre(gintLangue) & " " & ANNÉE_COURANTE)
            ' Print without a newline keeps all the legends on one line after the title.
            Print(noFichRapSynthèse, RAP_O_LégendePrév(gintLangue))
            ' The normals legend follows the run-wide setting, since every model that accepts
            ' normals uses the same value.
            If NORMALES_MÉTÉO = True Then Print(noFichRapSynthèse, Space(2) & RAP_O_LégendeNormales(gintLangue))
            If légendeDJ = True Then Print(noFichRapSynthèse, Space(2) & RAP_O_LégendeDegJrs(gintLangue))
            ' The newline first ends the legend line, then the separator is framed by blank lines.
            PrintLine(noFichRapSynthèse, vbNewLine & LIGNE_SÉPARATION & vbNewLine)

        End If

    End Function

    ''' <summary>
    ''' Section 1 prints one line per stade with the date each station reached it. Section 2 prints
    ''' daily values over a window around the end of the measured data. The layout is a 50-character
    ''' label column, then 8 characters for the value and 2 for the marker per station.
    ''' </summary>
    Private Sub RapportSynthèseInsecteDjOuPhénoDj(ByVal intNoMéthodeCumulThermique As EnumMéthodeCumulThermique, ByVal tBase As Single, ByRef tabStades() As stadeOrganisme, ByVal blnDonnéesDisponibles As Boolean)

        ' Cleared so that Len and the boxed copy below both start from a default record with its
        ' fixed one-character code.
        Dim enrDonnée As enrInsecteDjOuPhénologieFichTmp
        enrDonnée = Nothing
        Dim strLigne1 As String, strLigne2 As String
        Dim i As Integer, j As Integer
        Dim datVDébut As Date, datVFin As Date, datVTemp As Date
        Dim strPoche As String
        Dim intNbStations As Integer
        Dim intNbJourReport As Integer
        Dim blnEntamerRecherchePomme As Boolean
        Dim lngNoLigneDébutReportPomme As Long
        Dim lngNoLigneFinReportPomme As Long
        Dim lngNoLigne As Long
        Dim intNoFichTmp As Integer
        Dim tabSect2(,) As typeTableauDJSection2
        Dim tabSect1(,) As typeTableauJJSection1
        ' FileGet fills this boxed record, and each read is then unboxed into enrDonnée. The box
        ' is made from enrDonnée so it has the record's layout.
        Dim varEnregistrementTmp As ValueType = enrDonnée

        ' The heading is printed even when no station has data, followed by a blank line.
        PrintLine(noFichRapSynthèse, NomCulture(gintCulture) & "/" & NomOrganisme(gintOrganisme))
        PrintLine(noFichRapSynthèse)

        If blnDonnéesDisponibles = True Then

            ' Reads the station count left by CalculerInsecteDjOuPhénoDj. It equals the number of
            ' temp files in colFichiersTmpNiveauGlobal.
            intNbStations = ObtenirNombreStationsMétéoChoisiesNiveauGlobal()

            ' There is one row per station and one column per stade. tabStades must hold at least
            ' one stade at this point.
            ReDim tabSect1(0 To intNbStations - 1, 0 To UBound(tabStades))

            ' Fifty spaces keep the station names above their columns, past the label column.
            strLigne1 = Space(50)
            ' The label line shows the base temperature used by the model, for example "5"
            ' followed by the Celsius sign.
            strLigne2 = AlignerTexteÀGauche(ResolveResString(RAP_O_StadesDJcum(gintLangue), "|1", RAP_Base(gintLangue) & CStr(tBase) & " " & RAP_O_Celsius), 50)

            For i = 0 To intNbStations - 1
                ' Station names are cut to 8 characters to fit their column.
                strLigne1 = strLigne1 & " " & AlignerTexteÀDroite(Left(gTabStationsMétéoChoisies(i).nomStation, 8), 8) & Space(2)
                ' Each station column gets the day-month heading under its name, in the same
                ' 8-plus-2 width as the values.
                strLigne2 = strLigne2 & " " & AlignerTexteÀDroite(RAP_JrMs(gintLangue), 8) & Space(2)
            Next i

            ' ** Afficher les dates.
            PrintLine(noFichRapSynthèse, strLigne1)
            PrintLine(noFichRapSynthèse, strLigne2 & vbNewLine)

            ' ** Parcourir toutes les stations.
            For i = 0 To intNbStations - 1

                ' The file number is looked up by position, so station i always reads the temp
                ' file kept for it.
                intNoFichTmp = ObtenirNuméroFichierTmpNiveauGlobal(i)
                ' Writing left the file positioned after its last record, so it must be rewound
                ' before it can be read.
                Seek(intNoFichTmp, 1)
                ' j is the next stade still to be reached. It starts at 0 for every station and
                ' never moves back.
                j = 0

                Do While EOF(intNoFichTmp) = False

                    ' With no record number, FileGet reads the next record after the Seek, one day
                    ' per call.
                    FileGet(intNoFichTmp, varEnregistrementTmp)
                    enrDonnée = varEnregistrementTmp

                    ' This relies on valeurY only rising through the file and on tabStades being
                    ' sorted by ascending valeurMin. Because j only moves forward, each stade gets
                    ' the date of the first record that reaches its threshold. Example: with
                    ' thresholds 100, 200 and 250, a day that jumps from 190 to 260 dates both the
                    ' 200 and the 250 stades on that same day.
                    If enrDonnée.valeurY >= tabStades(j).valeurMin Then

                        tabSect1(i, j).laDate = enrDonnée.laDate
                        ' The marker shows whether the crossing day came from measured, forecast
                        ' or normals data, through CodeDonnéeRapport.
                        tabSect1(i, j).codeDonnéeDansRapport = CodeDonnéeRapport(enrDonnée.codeDonnée)

                        ' One record can cross several stades. This inner loop stamps them all
                        ' with the same date before the next record is read.
                        Do
                            j = j + 1
                            If j <= UBound(tabStades) Then
                                If enrDonnée.valeurY >= tabStades(j).valeurMin Then
                                    tabSect1(i, j).laDate = enrDonnée.laDate
                                    tabSect1(i, j).codeDonnéeDansRapport = CodeDonnéeRapport(enrDonnée.codeDonnée)
                                Else
                                    Exit Do
                                End If
                            Else
                                Exit Do
                            End If
                        Loop

                        ' Once every stade is dated, the rest of this station's file is not read.
                        If j > UBound(tabStades) Then Exit Do

                    End If

                Loop

            Next i

            ' ** Afficher les stades.
            For j = LBound(tabStades) To UBound(tabStades)

                ' ** Si valeur Min = Max, pas de tiret.
                If tabStades(j).valeurMin = tabStades(j).valeurMax Then
                    ' "0.#" prints at most one decimal: 250 prints as "250", and 112.5 prints as
                    ' "112.5".
                    strPoche = Trim(Left(tabStades(j).nom, 32)) & " (" & Format(tabStades(j).valeurMin, "0.#") & " " & RAP_O_DegrésJoursAbrégé(gintLangue) & ")"
                    strPoche = AlignerTexteÀGauche(strPoche, 50)
                Else
                    strPoche = Trim(Left(tabStades(j).nom, 32)) & " (" & Format(tabStades(j).valeurMin, "0.#") & "-" & Format(tabStades(j).valeurMax, "0.#") & " " & RAP_O_DegrésJoursAbrégé(gintLangue) & ")"
                    strPoche = AlignerTexteÀGauche(strPoche, 50)
                End If

                For i = 0 To intNbStations - 1

                    ' A stade that is never reached keeps the default Date and prints as a blank
                    ' cell.
                    If tabSect1(i, j).laDate = Nothing Then
                        strPoche = strPoche & " " & Space(8) & Space(2)
                    Else
                        ' The date prints as day then month, each on two digits. For example, 7
                        ' June prints "07 06", right-aligned in 8 characters, followed by the
                        ' two-character marker.
                        strPoche = strPoche & " " & AlignerTexteÀDroite(Format(tabSect1(i, j).laDate.Day, "00") & " " & Format(tabSect1(i, j).laDate.Month, "00"), 8) & AlignerTexteÀDroite(tabSect1(i, j).codeDonnéeDansRapport, 2)
                    End If

                Next i
                PrintLine(noFichRapSynthèse, strPoche)
            Next j

            ' **** SECTION 2.

            ' ** Titre des jours.
            strPoche = AlignerTexteÀGauche(RAP_JrMs(gintLangue), 50)
            ' Each station column of section 2 is headed by the degree-day abbreviation.
            For i = 0 To intNbStations - 1
                strPoche = strPoche & " " & AlignerTexteÀDroite(RAP_O_DegrésJoursAbrégé(gintLangue), 8) & Space(2)
            Next i
            PrintLine(noFichRapSynthèse, vbNewLine & strPoche & vbNewLine)

            ' ** Déterminer l'intervalle de rapport de la pomme.
            blnEntamerRecherchePomme = False
            intNbJourReport = 0
            ' The scan starts at record 1 of the first station's file and uses explicit record
            ' numbers.
            lngNoLigne = 1


            ' ** On prend celle du premier fichier.
            i = 0

            intNoFichTmp = ObtenirNuméroFichierTmpNiveauGlobal(i)
            Seek(intNoFichTmp, lngNoLigne)

            ' The window is taken from the first station's file only and then applied to every
            ' station. Other stations get blank cells for the days they lack. The scan stops on
            ' the second "N" record, which becomes the end of the window.
            Do While EOF(intNoFichTmp) = False

                ' Reading by explicit record number keeps lngNoLigne equal to the record just
                ' read, which the window arithmetic below depends on.
                FileGet(intNoFichTmp, varEnregistrementTmp, lngNoLigne)
                enrDonnée = varEnregistrementTmp
                Select Case enrDonnée.codeDonnée
                    Case "P"
                        If blnEntamerRecherchePomme = False Then
                            ' Only the first "P" or "N" sets the start. Later ones leave it
                            ' unchanged.
                            lngNoLigneDébutReportPomme = lngNoLigne - 1
                            blnEntamerRecherchePomme = True
                        End If
                    Case "N"
                        If blnEntamerRecherchePomme = False Then
                            lngNoLigneDébutReportPomme = lngNoLigne - 1
                            blnEntamerRecherchePomme = True
                        End If
                        intNbJourReport = intNbJourReport + 1
                        ' For example, with "N" records at 40 and 41, the scan stops with
                        ' lngNoLigne at 41, and 41 becomes the end of the window.
                        If intNbJourReport = 2 Then Exit Do
                End Select
                lngNoLigne = lngNoLigne + 1

            Loop

            ' When the loop ran off the end of the file, lngNoLigne is one past the last record
            ' read, and this brings it back to the last record.
            If EOF(intNoFichTmp) = True Then lngNoLigne = lngNoLigne - 1
            If blnEntamerRecherchePomme = False Then lngNoLigneDébutReportPomme = lngNoLigne

            ' Worked example: the first "P" or "N" record is record 20, so the start was set to
            ' 19, the record just before it, and is now moved back to 15. The daily table then
            ' shows records 15 to 19 before the first non-"M" record and continues to the end
            ' record. With no "P" or "N" record at all, the start falls back to the end record, so
            ' only the last five records are shown.
            lngNoLigneDébutReportPomme = (lngNoLigneDébutReportPomme - 5 + 1)

            ' A "P" or "N" on record 1 gives a start of 0 and then -4, and this clamp brings it
            ' back to the first record.
            If lngNoLigneDébutReportPomme < 1 Then lngNoLigneDébutReportPomme = 1
            ' The end is the second "N" record, or the last record when fewer than two "N" records
            ' exist.
            lngNoLigneFinReportPomme = lngNoLigne

            FileGet(intNoFichTmp, varEnregistrementTmp, lngNoLigneDébutReportPomme)
            enrDonnée = varEnregistrementTmp
            ' The window's dates come from the first station's records, so every station is laid
            ' out against the same calendar days.
            datVDébut = enrDonnée.laDate

            FileGet(intNoFichTmp, varEnregistrementTmp, lngNoLigneFinReportPomme)
            enrDonnée = varEnregistrementTmp
            datVFin = enrDonnée.laDate
            ' The table is sized in calendar days between the dates of the two records, not in
            ' record count. For example, 3 May to 12 May gives 10 rows even if some of those days
            ' have no record.
            intNbJourReport = DateDiff(DateInterval.Day, datVDébut, datVFin) + 1

            ' Every station gets a row of intNbJourReport day cells, indexed from 0.
            ReDim tabSect2(0 To intNbStations - 1, 0 To intNbJourReport - 1)

            For i = 0 To intNbStations - 1

                intNoFichTmp = ObtenirNuméroFichierTmpNiveauGlobal(i)
                ' Section 1 may have stopped partway through the file, so each station's file is
                ' rewound before section 2 reads it.
                Seek(intNoFichTmp, 1)
                datVTemp = datVDébut
                ' j is the day column being filled. It advances by one for each calendar day from
                ' datVDébut.
                j = 0

                Do

                    ' Once this station's file is used up, all remaining days in the window are
                    ' blanked, so every station has intNbJourReport cells.
                    If EOF(intNoFichTmp) = True Then
                        Do While datVTemp <= datVFin
                            tabSect2(i, j).strDegJour = ""
                            datVTemp = DateAdd(DateInterval.Day, 1, datVTemp)
                            j = j + 1
                        Loop
                        Exit Do
                    Else

                        FileGet(intNoFichTmp, varEnregistrementTmp)
                        enrDonnée = varEnregistrementTmp

                        ' This assumes one record per day in ascending date order. Records dated
                        ' before datVDébut match neither branch and are skipped. A record dated
                        ' after the expected day first fills the gap days with "" and then fills
                        ' its own day.
                        If enrDonnée.laDate = datVTemp Then
                            ' CStr uses the current culture, and the print loop converts back with
                            ' CSng under the same culture.
                            tabSect2(i, j).strDegJour = CStr(enrDonnée.valeurY)
                            tabSect2(i, j).codeDonnéeDansRapport = CodeDonnéeRapport(enrDonnée.codeDonnée)
                            datVTemp = DateAdd(DateInterval.Day, 1, datVTemp)
                            j = j + 1
                            ' Stops reading this station once the last day of the window is
                            ' filled.
                            If datVTemp > datVFin Then Exit Do
                        ElseIf enrDonnée.laDate > datVTemp Then
                            ' For example, with 5 May expected and a record dated 7 May, 5 and 6
                            ' May get "" and 7 May gets the value, and j advances by three.
                            Do While datVTemp <= enrDonnée.laDate And datVTemp <= datVFin
                                If datVTemp < enrDonnée.laDate Then
                                    tabSect2(i, j).strDegJour = ""
                                Else
                                    tabSect2(i, j).strDegJour = CStr(enrDonnée.valeurY)
                                    tabSect2(i, j).codeDonnéeDansRapport = CodeDonnéeRapport(enrDonnée.codeDonnée)
                                End If
                                datVTemp = DateAdd(DateInterval.Day, 1, datVTemp)
                                j = j + 1
                            Loop
                            If datVTemp > datVFin Then Exit Do
                        End If

                    End If

                Loop

            Next i

            For j = LBound(tabSect2, 2) To UBound(tabSect2, 2)
                ' datVDébut serves as the row date here and is advanced after each row, so the
                ' first row shows the window's first day.
                strPoche = AlignerTexteÀGauche(Format(datVDébut.Day, "00") & " " & Format(datVDébut.Month, "00"), 50)
                For i = 0 To intNbStations - 1
                    ' An empty string marks a day with no record. A filled cell is converted back
                    ' through CSng for "0.0" formatting, and both conversions use the current
                    ' culture.
                    If tabSect2(i, j).strDegJour = "" Then
                        strPoche = strPoche & " " & Space(8) & Space(2)
                    Else
                        strPoche = strPoche & " " & AlignerTexteÀDroite(Format(CSng(tabSect2(i, j).strDegJour), "0.0"), 8) & AlignerTexteÀDroite(tabSect2(i, j).codeDonnéeDansRapport, 2)
                    End If
                Next i
                PrintLine(noFichRapSynthèse, strPoche)
                ' After the last row, datVDébut is one day past datVFin. It is not read again in
                ' this routine.
                datVDébut = DateAdd(DateInterval.Day, 1, datVDébut)
            Next j

        Else
            PrintLine(noFichRapSynthèse, RAPPORT_SYNTHÈSE_Msg1(gintLangue))
        End If

        PrintLine(noFichRapSynthèse, vbNewLine & LIGNE_SÉPARATION & vbNewLine)

        ' Releases both tables before the temp files are deleted.
        tabSect1 = Nothing : tabSect2 = Nothing

        ' This closes and deletes this organism's temp files and empties the collection, so the
        ' next organism's Calculer function starts with no entries.
        FermerEtSupprimerFichiersTmpNiveauGlobal()

    End Sub

    ''' <summary>
    ''' Same windowing and gap rules as section 2 of the degree-day report, with an 8-character date
    ''' column.
    ''' </summary>
    Private Sub RapportSynthèsePommierBrunis(ByVal blnDonnéesDisponibles As Boolean)

        Dim enrDonnée As enrPommierBrunisFichTmp
        enrDonnée = Nothing
        Dim strLigne1 As String, strLigne2 As String, strLigne3 As String, strLigne4 As String
        Dim i As Integer, j As Integer
        Dim datVDébut As Date, datVFin As Date, datVTemp As Date
        Dim strPoche As String
        Dim intNbStations As Integer
        Dim intNbJourReport As Integer
        Dim blnEntamerRecherchePomme As Boolean
        Dim lngNoLigneDébutReportPomme As Long
        Dim lngNoLigneFinReportPomme As Long
        Dim lngNoLigne As Long
        Dim intNoFichTmp As Integer
        Dim varEnregistrementTmp As ValueType = enrDonnée
        Dim tabSect3(,) As typeTableauBrunisVas

        ' The heading and a blank line are printed in one call, even when no data follows.
        PrintLine(noFichRapSynthèse, NomCulture(gintCulture) & "/" & NomOrganisme(gintOrganisme) & vbNewLine)

        If blnDonnéesDisponibles = True Then

            intNbStations = ObtenirNombreStationsMétéoChoisiesNiveauGlobal()
            ' The browning table uses an 8-character date column, narrower than the 50-character
            ' label column of the degree-day report.
            strLigne1 = AlignerTexteÀGauche(RAP_JrMs(gintLangue), 8)
            strLigne2 = Space(8)
            strLigne3 = Space(8)
            strLigne4 = Space(8)


            For i = 0 To intNbStations - 1
                strLigne1 = strLigne1 & " " & AlignerTexteÀDroite(Left(gTabStationsMétéoChoisies(i).nomStation, 8), 8) & Space(2)
            Next i

            ' Three header lines stack the parts of the browning column title under each station
            ' name.
            For i = 0 To intNbStations - 1
                strLigne2 = strLigne2 & " " & AlignerTexteÀDroite(RAP_O_BrunisVas_a(gintLangue), 8) & Space(2)
                strLigne3 = strLigne3 & " " & AlignerTexteÀDroite(RAP_O_BrunisVas_b(gintLangue), 8) & Space(2)
                strLigne4 = strLigne4 & " " & AlignerTexteÀDroite(RAP_O_BrunisVas_c(gintLangue), 8) & Space(2)
            Next i

            ' The station line and the three title lines are printed together, each ending with a
            ' newline.
            PrintLine(noFichRapSynthèse, strLigne1 & vbNewLine & strLigne2 & vbNewLine & strLigne3 & vbNewLine & strLigne4 & vbNewLine)

            ' ** Déterminer l'intervalle de rapport de la pomme.
            blnEntamerRecherchePomme = False
            intNbJourReport = 0
            lngNoLigne = 1

            ' ** On prend celle du premier fichier.
            i = 0

            intNoFichTmp = ObtenirNuméroFichierTmpNiveauGlobal(i)
            ' The window is taken from the first station's file only, just as in the degree-day
            ' report.
            Seek(intNoFichTmp, lngNoLigne)

            ' Same window rule as the degree-day report: five records before the first non-"M"
            ' record, through the second "N" record.
            Do While EOF(intNoFichTmp) = False

                FileGet(intNoFichTmp, varEnregistrementTmp, lngNoLigne)
                enrDonnée = varEnregistrementTmp

                Select Case enrDonnée.codeDonnée
                    Case "P"
                        If blnEntamerRecherchePomme = False Then
                            lngNoLigneDébutReportPomme = lngNoLigne - 1
                            blnEntamerRecherchePomme = True
                        End If
                    Case "N"
                        If blnEntamerRecherchePomme = False Then
                            lngNoLigneDébutReportPomme = lngNoLigne - 1
                            blnEntamerRecherchePomme = True
                        End If
                        intNbJourReport = intNbJourReport + 1
                        If intNbJourReport = 2 Then Exit Do

                End Select
                lngNoLigne = lngNoLigne + 1

            Loop

            ' Brings lngNoLigne back to the last record read when the scan ran off the end.
            If EOF(intNoFichTmp) = True Then lngNoLigne = lngNoLigne - 1
            If blnEntamerRecherchePomme = False Then lngNoLigneDébutReportPomme = lngNoLigne

            lngNoLigneDébutReportPomme = (lngNoLigneDébutReportPomme - 5 + 1)
            ' Clamps a window that would start before record 1.
            If lngNoLigneDébutReportPomme < 1 Then lngNoLigneDébutReportPomme = 1
            lngNoLigneFinReportPomme = lngNoLigne

            FileGet(intNoFichTmp, varEnregistrementTmp, lngNoLigneDébutReportPomme)
            enrDonnée = varEnregistrementTmp
            datVDébut = enrDonnée.laDate

            FileGet(intNoFichTmp, varEnregistrementTmp, lngNoLigneFinReportPomme)
            enrDonnée = varEnregistrementTmp
            datVFin = enrDonnée.laDate
            ' Counts calendar days, so gaps in the records still get rows.
            intNbJourReport = DateDiff(DateInterval.Day, datVDébut, datVFin) + 1

            ReDim tabSect3(0 To intNbStations - 1, 0 To intNbJourReport - 1)

            For i = 0 To intNbStations - 1

                intNoFichTmp = ObtenirNuméroFichierTmpNiveauGlobal(i)
                ' Each station's file is read from record 1 after being rewound.
                Seek(intNoFichTmp, 1)
                datVTemp = datVDébut
                j = 0

                Do
                    If EOF(intNoFichTmp) = True Then
                        Do While datVTemp <= datVFin
                            tabSect3(i, j).strBrunisVas = ""
                            datVTemp = DateAdd(DateInterval.Day, 1, datVTemp)
                            j = j + 1
                        Loop
                        Exit Do
                    Else

                        FileGet(intNoFichTmp, varEnregistrementTmp)
                        enrDonnée = varEnregistrementTmp

                        ' Same day matching as the degree-day report: equal dates fill a cell, and
                        ' later dates fill gaps first.
                        If enrDonnée.laDate = datVTemp Then
                            tabSect3(i, j).strBrunisVas = CStr(enrDonnée.valeurY)
                            tabSect3(i, j).codeDonnéeDansRapport = CodeDonnéeRapport(enrDonnée.codeDonnée)
                            datVTemp = DateAdd(DateInterval.Day, 1, datVTemp)
                            j = j + 1
                            If datVTemp > datVFin Then Exit Do
                        ElseIf enrDonnée.laDate > datVTemp Then
                            Do While datVTemp <= enrDonnée.laDate And datVTemp <= datVFin
                                If datVTemp < enrDonnée.laDate Then
                                    tabSect3(i, j).strBrunisVas = ""
                                Else
                                    tabSect3(i, j).strBrunisVas = CStr(enrDonnée.valeurY)
                                    tabSect3(i, j).codeDonnéeDansRapport = CodeDonnéeRapport(enrDonnée.codeDonnée)
                                End If
                                datVTemp = DateAdd(DateInterval.Day, 1, datVTemp)
                                j = j + 1
                            Loop
                            If datVTemp > datVFin Then Exit Do
                        End If

                    End If

                Loop

            Next i

            For j = LBound(tabSect3, 2) To UBound(tabSect3, 2)
                strPoche = AlignerTexteÀGauche(Format(datVDébut.Day, "00") & " " & Format(datVDébut.Month, "00"), 8)
                For i = 0 To intNbStations - 1
                    If tabSect3(i, j).strBrunisVas = "" Then
                        strPoche = strPoche & " " & Space(8) & Space(2)
                    Else
                        ' The stored text is converted back with CSng and printed with one
                        ' decimal, followed by its marker.
                        strPoche = strPoche & " " & AlignerTexteÀDroite(Format(CSng(tabSect3(i, j).strBrunisVas), "0.0"), 8) & AlignerTexteÀDroite(tabSect3(i, j).codeDonnéeDansRapport, 2)
                    End If
                Next i
                PrintLine(noFichRapSynthèse, strPoche)
                ' Advances the row date by one day, matching the next column of the table.
                datVDébut = DateAdd(DateInterval.Day, 1, datVDébut)
            Next j

        Else
            PrintLine(noFichRapSynthèse, RAPPORT_SYNTHÈSE_Msg1(gintLangue))
        End If

        PrintLine(noFichRapSynthèse, vbNewLine & LIGNE_SÉPARATION & vbNewLine)

        tabSect3 = Nothing

        ' Deletes this organism's temp files and empties the collection for the next organism.
        FermerEtSupprimerFichiersTmpNiveauGlobal()

    End Sub

    ''' <summary>
    ''' For each station, finds runs of consecutive hourly records with valeurY &gt;= 85. Runs of at
    ''' least 6 hours are printed with their start date and hour, end hour, length, mean activity
    ''' and mean laying index.
    ''' </summary>
    Private Sub RapportSynthèsePommierCharanPrune(ByVal blnDonnéesDisponibles As Boolean)

        Dim enrDonnée As enrPommierCharanPruneFichTmp
        enrDonnée = Nothing
        Dim strLigne1 As String, strLigne2 As String, strLigne3 As String, strLigne4 As String
        Dim i As Integer
        Dim intNbStations As Integer
        Dim blnSéquenceIni As Boolean
        Dim intNbHres As Integer
        Dim intNoFichTmp As Integer
        Dim lngNoLigne As Long
        Dim datVDébutPériode As Date, datVFinPériode As Date, sngActivitéMoy As Single, sngActivitéPonte As Single
        Dim strPoche1 As String, strPoche2 As String
        Dim varEnregistrementTmp As ValueType = enrDonnée

        ' The heading and a blank line print even when no station has data.
        PrintLine(noFichRapSynthèse, NomCulture(gintCulture) & "/" & NomOrganisme(gintOrganisme) & vbNewLine)

        If blnDonnéesDisponibles = True Then

            intNbStations = ObtenirNombreStationsMétéoChoisiesNiveauGlobal()

            ' The first line holds the table's title. The next three lines stack the parts of each
            ' column heading.
            strLigne1 = RAP_O_NuitFavorable(gintLangue)
            strLigne2 = AlignerTexteÀGauche(RAP_O_JrMsDébut_a(gintLangue), 5) & Space(2) & " " & AlignerTexteÀDroite(RAP_O_HreDébut_a(gintLangue), 8) & " " & AlignerTexteÀDroite(RAP_O_HreFin_a(gintLangue), 8) & " " & AlignerTexteÀDroite(RAP_O_NbHresActivité_a(gintLangue), 8) & " " & AlignerTexteÀDroite(RAP_O_ActivitéMoy_a(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_O_ActivitéPonte_a(gintLangue), 9)
            strLigne3 = AlignerTexteÀGauche(RAP_O_JrMsDébut_b(gintLangue), 5) & Space(2) & " " & AlignerTexteÀDroite(RAP_O_HreDébut_b(gintLangue), 8) & " " & AlignerTexteÀDroite(RAP_O_HreFin_b(gintLangue), 8) & " " & AlignerTexteÀDroite(RAP_O_NbHresActivité_b(gintLangue), 8) & " " & AlignerTexteÀDroite(RAP_O_ActivitéMoy_b(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_O_ActivitéPonte_b(gintLangue), 9)
            strLigne4 = Space(5) & Space(2) & " " & AlignerTexteÀDroite(RAP_O_HreDébut_c(gintLangue), 8) & " " & AlignerTexteÀDroite(RAP_O_HreFin_c(gintLangue), 8) & " " & AlignerTexteÀDroite(RAP_O_NbHresActivité_c(gintLangue), 8) & " " & Space(9) & " " & AlignerTexteÀDroite(RAP_O_ActivitéPonte_c(gintLangue), 9)

            PrintLine(noFichRapSynthèse, strLigne1 & vbNewLine & strLigne2 & vbNewLine & strLigne3 & vbNewLine & strLigne4)

            ' Each station prints its name and then its qualifying runs, one line per run, in file
            ' order.
            For i = 0 To intNbStations - 1

                intNoFichTmp = ObtenirNuméroFichierTmpNiveauGlobal(i)

                PrintLine(noFichRapSynthèse, vbNewLine & gTabStationsMétéoChoisies(i).nomStation & vbNewLine)

                blnSéquenceIni = False
                intNbHres = 0
                sngActivitéMoy = CSng(0)
                sngActivitéPonte = CSng(0)
                ' Reading starts at record 1 for each station. lngNoLigne always names the record
                ' just read.
                lngNoLigne = 1

                Seek(intNoFichTmp, lngNoLigne)

                Do Until EOF(intNoFichTmp) = True

                    FileGet(intNoFichTmp, varEnregistrementTmp, lngNoLigne)
                    enrDonnée = varEnregistrementTmp

                    ' A record at or above 85 starts a run. The run's start date and hour and its
                    ' marker come from this record.
                    If enrDonnée.valeurY >= 85 Then

                        datVDébutPériode = enrDonnée.dateHeure
                        strPoche1 = CodeDonnéeRapport(enrDonnée.codeDonnée)

                        ' The inner loop begins by rereading the run's first record, so that hour
                        ' is counted in the sums.
                        Do While EOF(intNoFichTmp) = False

                            ' Reads by explicit number, so the first pass rereads the starting
                            ' record and adds it to the sums.
                            FileGet(intNoFichTmp, varEnregistrementTmp, lngNoLigne)
                            enrDonnée = varEnregistrementTmp

                            If enrDonnée.valeurY >= 85 Then
                                intNbHres = intNbHres + 1
                                sngActivitéMoy = sngActivitéMoy + enrDonnée.valeurY
                                sngActivitéPonte = sngActivitéPonte + enrDonnée.sngIndicePonte
                                ' Updated on every qualifying hour, so it ends on the run's last
                                ' hour at or above 85.
                                datVFinPériode = enrDonnée.dateHeure
                                strPoche2 = CodeDonnéeRapport(enrDonnée.codeDonnée)
                            Else
                                ' This is set only when the run ends on a record below 85. A run
                                ' still open at end of file prints with a blank end hour.
                                blnSéquenceIni = True
                                Exit Do
                            End If

                            ' Moves to the next hour. If the file ends here, the inner loop exits
                            ' with the run still open.
                            lngNoLigne = lngNoLigne + 1

                        Loop

                        ' Runs shorter than 6 hours are dropped silently. Example: 7 hours with
                        ' activity summing to 700 and laying index summing to 35 print as 100 and
                        ' 5.
                        If intNbHres >= 6 Then

                            ' Divides the sums by the number of hours. For example, 7 hours
                            ' summing to 630 give a mean of 90.
                            sngActivitéMoy = sngActivitéMoy / intNbHres
                            sngActivitéPonte = sngActivitéPonte / intNbHres

                            ' The first columns show the day and month with the start marker, then
                            ' the start hour right-aligned in 8 characters.
                            strLigne1 = AlignerTexteÀGauche(Format(datVDébutPériode.Day, "00") & " " & Format(datVDébutPériode.Month, "00"), 5) & AlignerTexteÀDroite(strPoche1, 2) & " " & AlignerTexteÀDroite(CStr(datVDébutPériode.Hour), 8)
                            If blnSéquenceIni = True Then strLigne1 = strLigne1 & " " & AlignerTexteÀDroite(CStr(datVFinPériode.Hour), 8) Else strLigne1 = strLigne1 & " " & Space(8)
                            ' Both means print rounded to whole numbers with the "0" format.
                            strLigne1 = strLigne1 & " " & AlignerTexteÀDroite(CStr(intNbHres), 8) & " " & AlignerTexteÀDroite(Format(sngActivitéMoy, "0"), 9) & " " & AlignerTexteÀDroite(Format(sngActivitéPonte, "0"), 9)
                            PrintLine(noFichRapSynthèse, strLigne1)

                        End If

                        ' Sums and flags are reset after every run, printed or not, so the next
                        ' run starts from zero.
                        blnSéquenceIni = False
                        intNbHres = 0
                        sngActivitéMoy = CSng(0)
                        sngActivitéPonte = CSng(0)

                    End If

                    ' After a run, lngNoLigne sits on the record below 85 that ended it, and this
                    ' step moves past it.
                    lngNoLigne = lngNoLigne + 1

                Loop

            Next i

        Else
            PrintLine(noFichRapSynthèse, RAPPORT_SYNTHÈSE_Msg1(gintLangue))
        End If

        PrintLine(noFichRapSynthèse, vbNewLine & LIGNE_SÉPARATION & vbNewLine)

        FermerEtSupprimerFichiersTmpNiveauGlobal()

    End Sub

    ''' <summary>
    ''' Part 1 lists each infection period once. Part 2 details every hour from the ongoing
    ''' infection, or from the hour after the last "M" record, through the end of the file.
    ''' </summary>
    Private Sub RapportSynthèsePommierTavAacIrda(ByRef tabStades() As stadeOrganisme, ByVal blnDonnéesDisponibles As Boolean)

        Dim enrDonnée As enrPommierTavAacIrdaRapSyntFichTmp
        enrDonnée = Nothing
        Dim i As Integer
        Dim blnRéinitialiser As Boolean
        Dim datVDébutInfection As Date
        Dim datVDébutInfectionEnCours As Date
        Dim intNbStations As Integer
        Dim intNoFichTmp As Integer
        Dim strLigne1 As String, strLigne2 As String, strLigne3 As String, strLigne4 As String, strLigne5 As String
        Dim strPoche As String
        Dim lngNbEnregsTot As Long
        Dim lngNoLigne As Long
        Dim lngNoLigneDébutInfectionEnCours As Long
        Dim strDegréInfection As String
        Dim strSévrité As String
        Dim strCode As String
        Dim strJrMs As String
        Dim strHeure As String
        Dim strHreMouill As String
        Dim strTempMoyInfection As String
        Dim strPrécipTotInfection As String
        Dim strValeurInfection As String
        Dim strTempMoy As String
        Dim strHumRel As String
        Dim strPrécip As String
        Dim strVitVent As String
        Dim strMouilFeuilIndiceRelatif As String
        Dim strMouilFeuilNbMinutes As String

        Dim varEnregistrementTmp As ValueType = enrDonnée

        ' Starts as Nothing, so a period whose value is below 1 is not printed and never uses it.
        strSévrité = Nothing

        Dim dateCui_Microsoft As Date
        ' Records with no infection period carry this date, day zero of OLE Automation dates, in
        ' dateHeureMinuteDébutInfection. Every "no infection" test below compares against it.
        dateCui_Microsoft = New Date(1899, 12, 30)

        PrintLine(noFichRapSynthèse, NomCulture(gintCulture) & "/" & NomOrganisme(gintOrganisme))
        ' A second heading line is printed under the crop and organism names, before any station.
        PrintLine(noFichRapSynthèse, CULTUREFRM_optCalculMouillure1(gintLangue))

        If blnDonnéesDisponibles = True Then

            ' ** Parcourir toutes les stations.
            intNbStations = ObtenirNombreStationsMétéoChoisiesNiveauGlobal()

            For i = 0 To intNbStations - 1

                ' The file number comes from the station's position, as in every Rapport routine.
                intNoFichTmp = ObtenirNuméroFichierTmpNiveauGlobal(i)

                PrintLine(noFichRapSynthèse, vbNewLine & gTabStationsMétéoChoisies(i).nomStation & vbNewLine)

                ' ** Entête.
                PrintLine(noFichRapSynthèse, RAP_O_PériodesDInfection_a(gintLangue))
                PrintLine(noFichRapSynthèse, RAP_O_PériodesDInfection_b(gintLangue) & vbNewLine)

                ' Four header lines, each started by two spaces that line up with the
                ' two-character marker printed before each period's date.
                strLigne1 = Space(2) & AlignerTexteÀDroite(RAP_O_JrMsDébPluie_a(gintLangue), 5) & " " & AlignerTexteÀDroite(RAP_O_HreDébPluieAbrégé_a(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_O_PérMouillure_a(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_M_TempMoy_a(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_M_Préc(gintLangue), 9) & "   " & RAP_O_Sévérité(gintLangue)
                strLigne2 = Space(2) & AlignerTexteÀDroite(RAP_O_JrMsDébPluie_b(gintLangue), 5) & " " & AlignerTexteÀDroite(RAP_O_HreDébPluieAbrégé_b(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_O_PérMouillure_b(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_M_TempMoy_b(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_M_mm, 9) & "   "
                strLigne3 = Space(2) & AlignerTexteÀDroite(RAP_O_JrMsDébPluie_c(gintLangue), 5) & " " & AlignerTexteÀDroite(RAP_O_HreDébPluieAbrégé_c(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_O_PérMouillure_c(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_M_Celsius, 9) & " " & Space(9) & "   "
                strLigne4 = Space(2) & Space(5) & " " & AlignerTexteÀDroite(RAP_O_HreDébPluieAbrégé_d(gintLangue), 9) & " " & Space(9) & " " & Space(9) & " " & Space(9) & "   "

                PrintLine(noFichRapSynthèse, strLigne1 & vbNewLine & strLigne2 & vbNewLine & strLigne3 & vbNewLine & strLigne4 & vbNewLine)

                ' ** Parcourir le fichier tmp.
                lngNoLigne = 1
                ' The period scan starts at record 1 and uses explicit record numbers throughout.
                Seek(intNoFichTmp, lngNoLigne)

                Do While EOF(intNoFichTmp) = False

                    FileGet(intNoFichTmp, varEnregistrementTmp, lngNoLigne)
                    enrDonnée = varEnregistrementTmp

                    ' Hours with no infection hold the OLE date-zero value and are skipped by the
                    ' outer loop.
                    If enrDonnée.dateHeureMinuteDébutInfection <> dateCui_Microsoft Then

                        datVDébutInfection = enrDonnée.dateHeureMinuteDébutInfection

                        ' Consecutive records that share an infection start form one period. This
                        ' loop leaves lngNoLigne on the last record of the run, and only that
                        ' record is printed.
                        Do While EOF(intNoFichTmp) = False

                            ' Reads ahead one record at a time while the infection start stays the
                            ' same.
                            lngNoLigne = lngNoLigne + 1
                            FileGet(intNoFichTmp, varEnregistrementTmp, lngNoLigne)
                            enrDonnée = varEnregistrementTmp

                            If enrDonnée.dateHeureMinuteDébutInfection <> datVDébutInfection Then
                                ' The record that differs belongs to the next period, so the index
                                ' steps back to the last record of this one.
                                lngNoLigne = lngNoLigne - 1
                                Exit Do
                            End If

                        Loop

                        ' Rereads the last record of the run so that its values are the ones
                        ' printed.
                        FileGet(intNoFichTmp, varEnregistrementTmp, lngNoLigne)
                        enrDonnée = varEnregistrementTmp

                        ' Periods whose value at their last record is below 1 are skipped.
                        If enrDonnée.valeurInfection >= 1 Then

                            strDegréInfection = CodeDonnéeRapport(enrDonnée.codeDonnée)

                            ' A value of exactly 4 is reported as élevée. Any other value from 3
                            ' up is moyenne, from 2 up is légère, and from 1 up is minimum. Values
                            ' below 1 are not printed at all.
                            Select Case enrDonnée.valeurInfection
                                Case 4 : strSévrité = RAP_O_SévÉlevée(gintLangue)
                                Case Is >= 3 : strSévrité = RAP_O_SévMoyenne(gintLangue)
                                Case Is >= 2 : strSévrité = RAP_O_SévLégère(gintLangue)
                                Case Is >= 1 : strSévrité = RAP_O_SévMinimum(gintLangue)
                            End Select

                            ' The period line shows the marker, the start day and month, the start
                            ' time as hours and minutes, then the wet hours and mean temperature
                            ' with one decimal and the total rain as a whole number.
                            strPoche = AlignerTexteÀGauche(strDegréInfection, 2) & AlignerTexteÀGauche(Format(enrDonnée.dateHeureMinuteDébutInfection.Day, "00") & " " & Format(enrDonnée.dateHeureMinuteDébutInfection.Month, "00"), 5) & " " & AlignerTexteÀDroite(Format(enrDonnée.dateHeureMinuteDébutInfection.Hour, "0") & ":" & Format(enrDonnée.dateHeureMinuteDébutInfection.Minute, "00"), 9) & " " & AlignerTexteÀDroite(Format(enrDonnée.nbHeureMouillureInfection, "0.0"), 9) & " " & AlignerTexteÀDroite(Format(enrDonnée.tempMoyInfection, "0.0"), 9) & " " & AlignerTexteÀDroite(Format(enrDonnée.précipTotInfection, "0"), 9) & "   " & strSévrité
                            PrintLine(noFichRapSynthèse, strPoche)

                        End If

                    End If

                    ' Moves past the last record of a printed period, or past a record with no
                    ' infection.
                    lngNoLigne = lngNoLigne + 1

                Loop

                ' Records have a fixed length, so the file length divided by the record size gives
                ' the record count.
                lngNbEnregsTot = CLng(LOF(intNoFichTmp) / Len(enrDonnée))

                ' An empty file skips the ongoing-infection block and the hourly detail table.
                If lngNbEnregsTot >= 1 Then

                    ' ** Informations cumulées sur la MOUILLURE.

                    PrintLine(noFichRapSynthèse)

                    blnRéinitialiser = False
                    ' The backward search starts from the last record in the file.
                    lngNoLigne = lngNbEnregsTot
                    Seek(intNoFichTmp, lngNoLigne)

                    ' Searches backward from the last record for the last "M" record. If one is
                    ' found, lngNoLigne is left on it.
                    Do

                        FileGet(intNoFichTmp, varEnregistrementTmp, lngNoLigne)
                        enrDonnée = varEnregistrementTmp

                        If enrDonnée.codeDonnée = "M" Then
                            blnRéinitialiser = True
                            Exit Do
                        End If

                        lngNoLigne = lngNoLigne - 1

                    Loop Until lngNoLigne = 0

                    If blnRéinitialiser = True Then

                        ' Rereads the last "M" record found, so its infection start decides
                        ' between the two cases.
                        FileGet(intNoFichTmp, varEnregistrementTmp, lngNoLigne)
                        enrDonnée = varEnregistrementTmp

                        If enrDonnée.dateHeureMinuteDébutInfection = dateCui_Microsoft Then

                            ' When there is no infection at the last "M" hour, the detail starts
                            ' on the next record. If that record is past the end, 0 suppresses the
                            ' detail table.
                            PrintLine(noFichRapSynthèse, RAP_O_PasDInfectionEnCours(gintLangue))

                            lngNoLigneDébutInfectionEnCours = lngNoLigne + 1
                            If lngNoLigneDébutInfectionEnCours > lngNbEnregsTot Then lngNoLigneDébutInfectionEnCours = 0

                        Else

                            PrintLine(noFichRapSynthèse, RAP_O_InfectionEnCours(gintLangue))

                            ' Keeps the infection start of the ongoing period, which the backward
                            ' walk compares against.
                            datVDébutInfectionEnCours = enrDonnée.dateHeureMinuteDébutInfection

                            ' Walks back to the first record of the ongoing period. Reaching the
                            ' start of the file makes record 1 the start.
                            Do

                                lngNoLigne = lngNoLigne - 1

                                If lngNoLigne = 0 Then
                                    lngNoLigneDébutInfectionEnCours = 1
                                    Exit Do
                                End If

                                FileGet(intNoFichTmp, varEnregistrementTmp, lngNoLigne)
                                enrDonnée = varEnregistrementTmp

                                If enrDonnée.dateHeureMinuteDébutInfection <> datVDébutInfectionEnCours Then
                                    ' The record after the first one that differs is the first
                                    ' record of the ongoing period.
                                    lngNoLigneDébutInfectionEnCours = lngNoLigne + 1
                                    Exit Do
                                End If

                            Loop

                        End If

                    Else

                        ' With no "M" record at all, every record is detailed starting from record
                        ' 1.
                        PrintLine(noFichRapSynthèse, RAP_O_PasDInfectionEnCours(gintLangue))
                        lngNoLigneDébutInfectionEnCours = 1

                    End If

                    ' 0 means no detail table, which happens only when the last "M" record is also
                    ' the last record in the file.
                    If lngNoLigneDébutInfectionEnCours > 0 Then

                        PrintLine(noFichRapSynthèse, RAP_O_LégendeIndiceInfection(gintLangue) & vbNewLine)
                        ' A line of 17 spaces and the detail heading is printed above the column
                        ' headers.
                        strLigne5 = Space(17) & RAP_O_EntêtePériodeInfectionFichTxt(gintLangue)

                        strLigne1 = Space(2) & AlignerTexteÀGauche(RAP_JrMs(gintLangue), 5) & " " & AlignerTexteÀDroite(RAP_Heure_a(gintLangue), 6) & " " & AlignerTexteÀDroite(RAP_O_PérMouillure_a(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_M_TempMoy_a(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_M_Préc(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_O_IndiceInfection_a(gintLangue), 9)
                        strLigne2 = Space(2) & Space(5) & " " & AlignerTexteÀDroite(RAP_Heure_b(gintLangue), 6) & " " & AlignerTexteÀDroite(RAP_O_PérMouillure_b(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_M_TempMoy_b(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_M_mm, 9) & " " & AlignerTexteÀDroite(RAP_O_IndiceInfection_b(gintLangue), 9)
                        strLigne3 = Space(2) & Space(5) & " " & Space(6) & " " & AlignerTexteÀDroite(RAP_O_PérMouillure_c(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_M_Celsius, 9) & " " & Space(9) & " " & Space(9)

                        ' The weather columns are appended after the infection columns, in the
                        ' same order as the values on each detail line.
                        strLigne1 = strLigne1 & " " & AlignerTexteÀDroite(RAP_M_TempMoy_a(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_M_Hum_a(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_M_Préc(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_M_Vent_a(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_M_MouilFeuilIndice_a(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_M_MouilFeuilMinutes_a(gintLangue), 9)
                        strLigne2 = strLigne2 & " " & AlignerTexteÀDroite(RAP_M_TempMoy_b(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_M_Hum_b(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_M_mm, 9) & " " & AlignerTexteÀDroite(RAP_M_Vent_b(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_M_MouilFeuilIndice_b(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_M_MouilFeuilMinutes_b(gintLangue), 9)
                        strLigne3 = strLigne3 & " " & AlignerTexteÀDroite(RAP_M_Celsius, 9) & " " & AlignerTexteÀDroite(RAP_M_Pourcentage, 9) & " " & Space(9) & " " & AlignerTexteÀDroite(RAP_M_Vent_c(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_M_MouilFeuilIndice_c(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_M_MouilFeuilMinutes_c(gintLangue), 9)

                        PrintLine(noFichRapSynthèse, strLigne5 & vbNewLine & strLigne1 & vbNewLine & strLigne2 & vbNewLine & strLigne3 & vbNewLine)

                        ' The detail table starts at the first record of the ongoing period, or
                        ' right after the last "M" record.
                        lngNoLigne = lngNoLigneDébutInfectionEnCours

                        Seek(intNoFichTmp, lngNoLigne)

                        Do While EOF(intNoFichTmp) = False

                            FileGet(intNoFichTmp, varEnregistrementTmp, lngNoLigne)
                            enrDonnée = varEnregistrementTmp

                            strDegréInfection = CodeDonnéeRapport(enrDonnée.codeDonnée)
                            strCode = AlignerTexteÀGauche(strDegréInfection, 2)
                            strJrMs = AlignerTexteÀGauche(Format(enrDonnée.dateHeure.Day, "00") & " " & Format(enrDonnée.dateHeure.Month, "00"), 5)
                            strHeure = AlignerTexteÀDroite(CStr(enrDonnée.dateHeure.Hour), 6)
                            strHreMouill = AlignerTexteÀDroite(Format(enrDonnée.nbHeureMouillureInfection, "0.0"), 9)
                            strTempMoyInfection = AlignerTexteÀDroite(Format(enrDonnée.tempMoyInfection, "0.0"), 9)
                            strPrécipTotInfection = AlignerTexteÀDroite(Format(enrDonnée.précipTotInfection, "0"), 9)
                            ' Printed with one decimal, unlike the period lines, which show only a
                            ' severity label.
                            strValeurInfection = AlignerTexteÀDroite(Format(enrDonnée.valeurInfection, "0.0"), 9)

                            strTempMoy = AlignerTexteÀDroite(Format(enrDonnée.tempMoy, "0.0"), 9)
                            strHumRel = AlignerTexteÀDroite(Format(enrDonnée.humRel, "0.0"), 9)
                            strPrécip = AlignerTexteÀDroite(Format(enrDonnée.précip, "0.0"), 9)
                            strVitVent = AlignerTexteÀDroite(Format(enrDonnée.vitesseVent, "0.0"), 9)
                            strMouilFeuilIndiceRelatif = AlignerTexteÀDroite(Format(enrDonnée.mouilFeuilIndiceRelatif, "0.0"), 9)
                            ' The leaf-wetness minutes print as a whole number, unlike the other
                            ' weather values, which print with one decimal.
                            strMouilFeuilNbMinutes = AlignerTexteÀDroite(Format(enrDonnée.mouilFeuilNbMinutes, "0"), 9)

                            ' The detail line has the marker, the day and month, the hour, four
                            ' infection columns and six weather columns, in the same order as the
                            ' headers.
                            strPoche = strCode & strJrMs & " " & strHeure & " " & strHreMouill & " " & strTempMoyInfection & " " & strPrécipTotInfection & " " & strValeurInfection & " " & strTempMoy & " " & strHumRel & " " & strPrécip & " " & strVitVent & " " & strMouilFeuilIndiceRelatif & " " & strMouilFeuilNbMinutes
                            PrintLine(noFichRapSynthèse, strPoche)

                            lngNoLigne = lngNoLigne + 1

                        Loop

                    End If

                End If

            Next i

        Else
            PrintLine(noFichRapSynthèse, vbNewLine & RAPPORT_SYNTHÈSE_Msg1(gintLangue))
        End If

        PrintLine(noFichRapSynthèse, vbNewLine & LIGNE_SÉPARATION & vbNewLine)

        ' Deletes this organism's temp files after its section is written, and empties the
        ' collection.
        FermerEtSupprimerFichiersTmpNiveauGlobal()

    End Sub

    ''' <summary>
    ''' Prints one line per infection-period record. A station with an empty file prints only its
    ''' name.
    ''' </summary>
    Private Sub RapportSynthèsePommierTavMills(ByRef tabStades() As stadeOrganisme, ByVal blnDonnéesDisponibles As Boolean)

        Dim enrDonnée As enrPommierMillsRapSyntFichTmp
        enrDonnée = Nothing
        Dim strLigne1 As String, strLigne2 As String, strLigne3 As String, strLigne4 As String
        Dim i As Integer, intNbStations As Integer
        Dim intNoFichTmp As Integer
        Dim strPoche1 As String
        Dim strSévrité As String
        Dim varEnregistrementTmp As ValueType = enrDonnée

        strSévrité = Nothing

        PrintLine(noFichRapSynthèse, NomCulture(gintCulture) & "/" & NomOrganisme(gintOrganisme) & vbNewLine)

        If blnDonnéesDisponibles = True Then

            intNbStations = ObtenirNombreStationsMétéoChoisiesNiveauGlobal()
            ' Four header lines give the start hour of rain, wet period, mean temperature, total
            ' rain and severity.
            strLigne1 = Space(2) & AlignerTexteÀGauche(RAP_JrMs(gintLangue), 5) & " " & AlignerTexteÀDroite(RAP_O_HreDébPluie_a(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_O_PérMouillure_a(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_M_TempMoy_a(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_M_Préc(gintLangue), 9) & "   " & RAP_O_Sévérité(gintLangue)
            strLigne2 = Space(2) & Space(5) & " " & AlignerTexteÀDroite(RAP_O_HreDébPluie_b(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_O_PérMouillure_b(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_M_TempMoy_b(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_M_mm, 9) & "   "
            strLigne3 = Space(2) & Space(5) & " " & AlignerTexteÀDroite(RAP_O_HreDébPluie_c(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_O_PérMouillure_c(gintLangue), 9) & " " & AlignerTexteÀDroite(RAP_M_Celsius, 9) & " " & Space(9) & "   "
            strLigne4 = Space(2) & Space(5) & " " & AlignerTexteÀDroite(RAP_O_HreDébPluie_d(gintLangue), 9) & " " & Space(9) & " " & Space(9) & " " & Space(9) & "   "
            PrintLine(noFichRapSynthèse, strLigne1 & vbNewLine & strLigne2 & vbNewLine & strLigne3 & vbNewLine & strLigne4)

            ' Every kept station prints its name, including those whose file holds no infection
            ' period.
            For i = 0 To intNbStations - 1

                intNoFichTmp = ObtenirNuméroFichierTmpNiveauGlobal(i)

                PrintLine(noFichRapSynthèse, vbNewLine & gTabStationsMétéoChoisies(i).nomStation & vbNewLine)

                ' The file is rewound before reading, since writing left it positioned after its
                ' last record.
                Seek(intNoFichTmp, 1)

                Do Until EOF(intNoFichTmp) = True

                    ' A record number of -1 reads the next record in sequence.
                    FileGet(intNoFichTmp, varEnregistrementTmp, -1)
                    enrDonnée = varEnregistrementTmp
                    strPoche1 = CodeDonnéeRapport(enrDonnée.codeDonnée)
                    ' Values 1, 2 and 3 select the three labels. Any other value leaves strSévrité
                    ' as set for the previous record, or Nothing for a station's first record.
                    Select Case enrDonnée.valeurInfection
                        Case 1 : strSévrité = RAP_O_SévLégère(gintLangue)
                        Case 2 : strSévrité = RAP_O_SévMoyenne(gintLangue)
                        Case 3 : strSévrité = RAP_O_SévÉlevée(gintLangue)
                    End Select
                    ' Only the hour of the start is printed, with ":00" appended.
                    strLigne1 = AlignerTexteÀGauche(strPoche1, 2) & AlignerTexteÀGauche(Format(enrDonnée.dateHeureDébutInfection.Day, "00") & " " & Format(enrDonnée.dateHeureDébutInfection.Month, "00"), 5) & " " & AlignerTexteÀDroite(CStr(enrDonnée.dateHeureDébutInfection.Hour) & ":00", 9) & " " & AlignerTexteÀDroite(CStr(enrDonnée.nbHeureMouillure), 9) & " " & AlignerTexteÀDroite(Format(enrDonnée.tempMoy, "0.0"), 9) & " " & AlignerTexteÀDroite(Format(enrDonnée.précipTot, "0"), 9) & "   " & strSévrité
                    PrintLine(noFichRapSynthèse, strLigne1)

                Loop
            Next i
        Else
            PrintLine(noFichRapSynthèse, RAPPORT_SYNTHÈSE_Msg1(gintLangue))
        End If

        PrintLine(noFichRapSynthèse, vbNewLine & LIGNE_SÉPARATION & vbNewLine)

        FermerEtSupprimerFichiersTmpNiveauGlobal()

    End Sub

    ''' <summary>
    ''' Same windowing and gap rules as the degree-day report, with a 14-character date column.
    ''' </summary>
    Private Sub RapportSynthèsePommierTavStArnaud(ByVal blnDonnéesDisponibles As Boolean)

        Dim enrDonnée As enrPommierArnaudFichTmp
        enrDonnée = Nothing
        Dim strLigne2 As String, strLigne3 As String, strLigne4 As String
        Dim i As Integer, j As Integer
        Dim datVDébut As Date, datVFin As Date, datVTemp As Date
        Dim strPoche As String
        Dim intNbStations As Integer
        Dim intNbJourReport As Integer
        Dim blnEntamerRecherchePomme As Boolean
        Dim lngNoLigneDébutReportPomme As Long
        Dim lngNoLigneFinReportPomme As Long
        Dim lngNoLigne As Long
        Dim intNoFichTmp As Integer
        Dim varEnregistrementTmp As ValueType = enrDonnée
        Dim tabSect5(,) As typeTableauAsquesVides

        ' The heading and a blank line are printed before any table or the no-data message.
        PrintLine(noFichRapSynthèse, NomCulture(gintCulture) & "/" & NomOrganisme(gintOrganisme) & vbNewLine)

        If blnDonnéesDisponibles = True Then

            intNbStations = ObtenirNombreStationsMétéoChoisiesNiveauGlobal()

            ' This table uses a 14-character date column.
            strLigne2 = AlignerTexteÀGauche(RAP_JrMs(gintLangue), 14)
            strLigne3 = Space(14)
            strLigne4 = Space(14)

            For i = 0 To intNbStations - 1
                strLigne2 = strLigne2 & " " & AlignerTexteÀDroite(Left(gTabStationsMétéoChoisies(i).nomStation, 8), 8) & Space(2)
            Next i

            For i = 0 To intNbStations - 1
                ' Two header lines stack the parts of the column title under each station name.
                strLigne3 = strLigne3 & " " & AlignerTexteÀDroite(RAP_O_AsquesVides_a(gintLangue), 8) & Space(2)
                strLigne4 = strLigne4 & " " & AlignerTexteÀDroite(RAP_O_AsquesVides_b(gintLangue), 8) & Space(2)
            Next i

            PrintLine(noFichRapSynthèse, strLigne2 & vbNewLine & strLigne3 & vbNewLine & strLigne4 & vbNewLine)

            ' ** Déterminer l'intervalle de rapport de la pomme.
            blnEntamerRecherchePomme = False
            intNbJourReport = 0
            lngNoLigne = 1


            ' ** On prend celle du premier fichier.
            i = 0

            intNoFichTmp = ObtenirNuméroFichierTmpNiveauGlobal(i)
            ' The first station's file sets the window, as in the other daily tables.
            Seek(intNoFichTmp, lngNoLigne)

            ' Same window rule as the degree-day report: five records before the first non-"M"
            ' record, through the second "N" record.
            Do While EOF(intNoFichTmp) = False

                FileGet(intNoFichTmp, varEnregistrementTmp, lngNoLigne)
                enrDonnée = varEnregistrementTmp
                Select Case enrDonnée.codeDonnée
                    Case "P"
                        If blnEntamerRecherchePomme = False Then
                            lngNoLigneDébutReportPomme = lngNoLigne - 1
                            blnEntamerRecherchePomme = True
                        End If
                    Case "N"
                        If blnEntamerRecherchePomme = False Then
                            lngNoLigneDébutReportPomme = lngNoLigne - 1
                            blnEntamerRecherchePomme = True
                        End If
                        intNbJourReport = intNbJourReport + 1
                        If intNbJourReport = 2 Then Exit Do

                End Select
                lngNoLigne = lngNoLigne + 1

            Loop

            ' Brings lngNoLigne back to the last record read when the scan ran off the end.
            If EOF(intNoFichTmp) = True Then lngNoLigne = lngNoLigne - 1
            If blnEntamerRecherchePomme = False Then lngNoLigneDébutReportPomme = lngNoLigne

            lngNoLigneDébutReportPomme = (lngNoLigneDébutReportPomme - 5 + 1)
            ' Clamps the window start to record 1.
            If lngNoLigneDébutReportPomme < 1 Then lngNoLigneDébutReportPomme = 1
            lngNoLigneFinReportPomme = lngNoLigne

            FileGet(intNoFichTmp, varEnregistrementTmp, lngNoLigneDébutReportPomme)
            enrDonnée = varEnregistrementTmp
            datVDébut = enrDonnée.laDate

            FileGet(intNoFichTmp, varEnregistrementTmp, lngNoLigneFinReportPomme)
            enrDonnée = varEnregistrementTmp
            datVFin = enrDonnée.laDate
            ' Counts calendar days between the dates of the start and end records.
            intNbJourReport = DateDiff(DateInterval.Day, datVDébut, datVFin) + 1

            ReDim tabSect5(0 To intNbStations - 1, 0 To intNbJourReport - 1)

            For i = 0 To intNbStations - 1

                intNoFichTmp = ObtenirNuméroFichierTmpNiveauGlobal(i)
                ' Each station's file is rewound before its row of cells is filled.
                Seek(intNoFichTmp, 1)
                datVTemp = datVDébut
                j = 0

                Do

                    If EOF(intNoFichTmp) = True Then

                        Do While datVTemp <= datVFin

                            tabSect5(i, j).strAsquesVides = ""
                            datVTemp = DateAdd(DateInterval.Day, 1, datVTemp)
                            j = j + 1

                        Loop

                        Exit Do

                    Else
                        FileGet(intNoFichTmp, varEnregistrementTmp)
                        enrDonnée = varEnregistrementTmp
                        ' Matches records to calendar days, as in the degree-day report.
                        If enrDonnée.laDate = datVTemp Then
                            tabSect5(i, j).strAsquesVides = CStr(enrDonnée.valeurY)
                            tabSect5(i, j).codeDonnéeDansRapport = CodeDonnéeRapport(enrDonnée.codeDonnée)
                            datVTemp = DateAdd(DateInterval.Day, 1, datVTemp)
                            j = j + 1
                            If datVTemp > datVFin Then Exit Do
                        ElseIf enrDonnée.laDate > datVTemp Then
                            Do While datVTemp <= enrDonnée.laDate And datVTemp <= datVFin
                                If datVTemp < enrDonnée.laDate Then
                                    tabSect5(i, j).strAsquesVides = ""
                                Else
                                    tabSect5(i, j).strAsquesVides = CStr(enrDonnée.valeurY)
                                    tabSect5(i, j).codeDonnéeDansRapport = CodeDonnéeRapport(enrDonnée.codeDonnée)
                                End If
                                datVTemp = DateAdd(DateInterval.Day, 1, datVTemp)
                                j = j + 1
                            Loop
                            If datVTemp > datVFin Then Exit Do
                        End If

                    End If

                Loop

            Next i

            For j = LBound(tabSect5, 2) To UBound(tabSect5, 2)

                strPoche = AlignerTexteÀGauche(Format(datVDébut.Day, "00") & " " & Format(datVDébut.Month, "00"), 14)
                For i = 0 To intNbStations - 1
                    If tabSect5(i, j).strAsquesVides = "" Then
                        strPoche = strPoche & " " & Space(8) & Space(2)
                    Else
                        ' Converts the text back with CSng and prints it with one decimal,
                        ' followed by its marker.
                        strPoche = strPoche & " " & AlignerTexteÀDroite(Format(CSng(tabSect5(i, j).strAsquesVides), "0.0"), 8) & AlignerTexteÀDroite(tabSect5(i, j).codeDonnéeDansRapport, 2)
                    End If
                Next i

                PrintLine(noFichRapSynthèse, strPoche)
                ' Advances the row date to the next day of the window.
                datVDébut = DateAdd(DateInterval.Day, 1, datVDébut)

            Next j

        Else

            PrintLine(noFichRapSynthèse, RAPPORT_SYNTHÈSE_Msg1(gintLangue))

        End If

        PrintLine(noFichRapSynthèse, vbNewLine & LIGNE_SÉPARATION & vbNewLine)

        tabSect5 = Nothing

        ' Closes and deletes the temp files and empties the collection for the next organism.
        FermerEtSupprimerFichiersTmpNiveauGlobal()

    End Sub

    ''' <summary>
    ''' Builds tabStades from parallel arrays indexed from 0. The min and max arrays must be at
    ''' least as long as the names array. With no names, tabStades is left unchanged.
    ''' </summary>
    Private Sub TransférerStadesNomsEtValeursDansUdt(ByRef stadesNoms() As String, ByRef stadesValeursMin() As Single, ByRef stadesValeursMax() As Single, ByRef tabStades() As stadeOrganisme)

        Dim i As Integer
        Dim intNbStades As Integer
        intNbStades = 0
        On Error Resume Next ' ** Prévoir le cas où il n'y a aucun stade.
        ' For names at indices 0 to 4 this gives 5. If stadesNoms is Nothing, UBound raises an
        ' error that is skipped, and the count stays 0.
        intNbStades = UBound(stadesNoms) - LBound(stadesNoms) + 1
        On Error GoTo 0

        If intNbStades > 0 Then
            ' Replaces any earlier contents of tabStades with exactly intNbStades entries, indexed
            ' from 0.
            ReDim tabStades(0 To intNbStades - 1)
            For i = LBound(tabStades) To UBound(tabStades)
                tabStades(i).nom = stadesNoms(i)
                tabStades(i).valeurMin = stadesValeursMin(i)
                ' Callers with single thresholds pass the same array for min and max, so valeurMin
                ' equals valeurMax for every stade.
                tabStades(i).valeurMax = stadesValeursMax(i)
            Next i
        End If

    End Sub

End Module
