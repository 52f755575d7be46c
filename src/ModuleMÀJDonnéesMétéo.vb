' Updates, for the current year, the binary weather files of each selected station from
' comma-separated raw downloads. MainValidationFichMétéo handles hourly observations and
' MainValidationFichPrévMétéo handles forecasts; each first builds its station list from the
' database opened through DAO. For observations, ChercheProchaineDonnée indexes the raw file up to
' the hour after the Cipra file's last record, and RemplirTableau reads on from there into
' mTabDonnéesMétéoBrutes, adding placeholders for short gaps. The correction, search and
' gap-filling routines then edit that array in place, and TransférerTableauDsFichCipra appends it
' and updates the header. Forecasts are read whole into mTabPrévMétéoBrutes, shifted by the
' station time zone, checked, then written with a new header. The steps share state through module
' fields and the global gintMétéo selector, so they must run in the order the Main procedures call
' them, and every problem found is reported to the log file rather than raised.
Imports dao
Imports System.Windows.Forms.Application
Imports System.IO.Path

''' <summary>
''' Everything here is Private except the two Main procedures. The module-level fields below carry
''' state from one step to the next for the current station, and the Main loops clear the
''' per-station arrays before moving on.
''' </summary>
Module ModuleMÀJDonnéesMétéo

    '----------------------------------------------------------------------------------------
    'Donne le nombre de données qui doit se trouver sur une même ligne
    '  (même date, même code de station et même heure) dans un fichier MétéoBrut
    '----------------------------------------------------------------------------------------
    Private Const NB_NORMAL_DE_DONNÉES_DS_UNE_LIGNE As Integer = 23

    '----------------------------------------------------------------------------------------
    'Donne le nombre de données qui doit se trouver sur une même ligne
    '  (même date et même heure) dans un fichier PrévMétéoBrut
    '----------------------------------------------------------------------------------------
    Private Const NB_NORMAL_DE_DONNÉES_DS_UNE_LIGNE_PRÉV_MÉTÉO As Integer = 10

    '----------------------------------------------------------------------------------------
    'Informations des stations météo extraites de la bd Cipra et utilisées pour
    '  la mise à jour des données météo et des prévisions météo
    '----------------------------------------------------------------------------------------
    Private mTabStationsPourMÀJDonnéesMétéo() As ModuleGénéral.stationMétéo
    ''' <summary>
    ''' Forecast counterpart of the observation station list. InitTabStationsPourMÀJPrévMétéo fills
    ''' only the time zone and the two forecast file names, with one entry per distinct raw forecast
    ''' file name.
    ''' </summary>
    Private mTabStationsPourMÀJPrévMétéo() As ModuleGénéral.stationPrévMétéo
    ''' <summary>
    ''' Also serves as the For loop variable in both Main procedures, so every helper that builds a
    ''' log message or looks up a time zone reads the current station through it. It indexes
    ''' mTabStationsPourMÀJDonnéesMétéo in the observation path and mTabStationsPourMÀJPrévMétéo in
    ''' the forecast path, and it is meaningful only while those loops run.
    ''' </summary>
    Private mNoStation As Integer
    ''' <summary>
    ''' File number of the raw observation file, read sequentially with LineInput and Seek. Like the
    ''' three numbers below, it is handed to an Ouvrir... call in a Main procedure and then used for
    ''' every read, seek or write on that file.
    ''' </summary>
    Private mNoFichMétéoBrut As Integer
    Private mNoFichPrévMétéoBrut As Integer
    ''' <summary>
    ''' Cipra observation file number. The file is read as records: the header is in record 1 and
    ''' the hourly records follow it.
    ''' </summary>
    Private mNoFichMétéoCipra As Integer
    Private mNoFichPrévMétéoCipra As Integer
    ''' <summary>
    ''' True when the Cipra observation file had zero length when opened. In that case
    ''' ChercheProchaineDonnée starts at the first raw line of the current year instead of after the
    ''' header's end date, and TransférerTableauDsFichCipra writes a new header instead of appending
    ''' after existing records.
    ''' </summary>
    Private mblnFichCipVide As Boolean

    '----------------------------------------------------------------------------------------
    'Structure décrivant les informations d'une ligne dans un fichier MétéoBrut
    '----------------------------------------------------------------------------------------
    Private Structure StructIndexFichMétéoBrut
        ''' <summary>
        ''' One-based line number in the raw file, kept so that log messages can cite the offending
        ''' line.
        ''' </summary>
        Dim noLigne As Integer
        ''' <summary>
        ''' Value of Seek just before the line was read, so that seeking back to it and calling
        ''' LineInput re-reads exactly that line.
        ''' </summary>
        Dim position As Long
    End Structure
    ''' <summary>
    ''' Line index of the raw observation file, with one entry per line read. ChercheProchaineDonnée
    ''' builds it from the first line up to the starting line, and RemplirTableau extends it as it
    ''' reads on. DéterminerEtAfficherErreur uses it to re-read lines, and RemplirTableau erases it
    ''' when it is done.
    ''' </summary>
    Private mIndexFichMétéoBrut() As StructIndexFichMétéoBrut

    '----------------------------------------------------------------------------------------
    'Structure décrivant les informations d'un enregistrement de données dans un
    'fichier fichMétéoBrut
    '----------------------------------------------------------------------------------------
    Private Structure StructDonnéesMétéo
        ''' <summary>
        ''' Raw-file line number and file position of the source line; both stay at zero on
        ''' placeholder records.
        ''' </summary>
        Dim noLigne As Integer
        ''' <summary>
        ''' True for a placeholder that RemplirTableau inserts for an hour absent from the raw file.
        ''' Such records carry no data until PatcherLignesVides fills them, and the validation,
        ''' correction and search routines skip them.
        ''' </summary>
        Dim donnéeManquante As Boolean
        Dim position As Long
        ''' <summary>
        ''' Hour of the record in the Cipra convention, built from year, day of year and the raw
        ''' hour divided by 100. Placeholders get the previous element's time plus one hour.
        ''' </summary>
        Dim dateHeure As Date
        ''' <summary>
        ''' Station code read from field 4 of the raw line. Only the first record's value is used,
        ''' when a header is written for a new file.
        ''' </summary>
        Dim codeStation As Integer
        Dim températureMaxAir As Single
        Dim températureMinAir As Single
        Dim températureMoyAir As Single
        Dim humiditéRelative As Single
        Dim précipitations As Single
        ''' <summary>
        ''' Rain start time in HHMM form (for example 1330), or the sensor-absent code. Valid values
        ''' lie in the hour that ends at the record's hour; see EstValideDébutPluieHeureMinute.
        ''' </summary>
        Dim débutPluieHeureMinute As Integer
        Dim radiationSolaire As Single
        Dim températureAir5cm As Single
        Dim températureDuSol5cm As Single
        Dim températureDuSol10cm As Single
        Dim températureDuSol20cm As Single
        Dim températureDuSol50cm As Single
        Dim vitesseVent As Single
        Dim directionVent As Single
        Dim pressionAtmos As Single
        Dim mouillureFeuillageIndiceRelatif As Single
        ''' <summary>
        ''' Whole minutes, stored as Integer, so interpolated values for this field are rounded with
        ''' CInt instead of to three decimals.
        ''' </summary>
        Dim mouillureFeuillageNbMinAuDessusSeuil As Integer
    End Structure
    '----------------------------------------------------------------------------------------
    'Tableau des enregistrements de données qui vont être transférés dans fichMétéoCipra
    '----------------------------------------------------------------------------------------
    Private mTabDonnéesMétéoBrutes() As StructDonnéesMétéo

    '----------------------------------------------------------------------------------------
    'Structure décrivant les informations d'un enregistrement de données dans un
    'fichier fichPrévMétéoBrut
    '----------------------------------------------------------------------------------------
    Private Structure StructPrévMétéo
        ''' <summary>
        ''' Forecast time after it has been shifted by the station time zone, so it follows the same
        ''' convention as the Cipra files.
        ''' </summary>
        Dim dateHeure As Date
        Dim températureMoyAir As Single
        ''' <summary>
        ''' Opacity as read from the raw forecast. TransférerTableauPrévMétéoDsFichCipra converts it
        ''' into a cloud cover percentage.
        ''' </summary>
        Dim opacité As Single
        Dim probPréc As Single
        Dim précipitations As Single
        Dim humiditéRelative As Single
        Dim vitesseVent As Single
    End Structure
    '----------------------------------------------------------------------------------------
    'Tableau des enregistrements de données qui vont être transférés dans fichPrévMétéoCipra
    '----------------------------------------------------------------------------------------
    Private mTabPrévMétéoBrutes() As StructPrévMétéo

    '-------------------------------------------------------------------
    'PROCÉDURE : AnnéeValidePrévMétéo
    'BUT       : Retourne True ou False selon que l'année passée en argument
    '               est valide ou non
    'ARGUMENT  : année : Année à vérifier
    '-------------------------------------------------------------------
    Private Function AnnéeValidePrévMétéo(ByVal année As Integer) As Boolean
        ' Accepts years 100 through 9999 inclusive. Anything smaller, including two-digit years,
        ' is rejected before a date is built from it.
        If année >= 100 And année <= 9999 Then
            AnnéeValidePrévMétéo = True
        Else : AnnéeValidePrévMétéo = False
        End If
    End Function

    '-------------------------------------------------------------------
    'PROCÉDURE : ChercheProchaineDonnée
    'BUT       : Repère la ligne de données dans fichMétéoBrut à partir de laquelle
    '               la mise à jour doit débuter
    'ARGUMENTS : pIndiceProchaineDonnée : Passage par adresse
    '                     Indice, dans mIndexFichMétéoBrut, de la ligne du fichier
    '                     fichMétéoBrut dont les données continuent la série de données
    '                     déjà existante dans le fichier fichMétéoCipra
    'VALEUR DE RETOUR :   True si la prochaine donnée a été trouvée et est valide,
    '                     False autrement
    '-------------------------------------------------------------------
    Private Function ChercheProchaineDonnée(ByRef pIndiceProchaineDonnée As Integer) As Boolean
        ' Finds the raw line that continues the Cipra file and returns its index through
        ' pIndiceProchaineDonnée. It computes the target hour, rewinds the raw file and records
        ' every line in mIndexFichMétéoBrut until the target is found, so RemplirTableau can
        ' resume from that entry. It returns True only when the target line exists and has 22
        ' commas and 23 valid values. Every other outcome is logged and returns False, which makes
        ' MainValidationFichMétéo skip the station.
        Dim trouvé As Boolean
        Dim ligneComplète As Boolean
        Dim i, j As Integer
        Dim noAnnée, noJour, noHre, hre As Integer
        Dim noAnnéeCour, noJourCour, noHreCour, noHreCourFormatBrut As Integer
        Dim dateTemp As Date
        Dim startDateAnnéeCour As Date = Nothing, endDateAnnéeCour As Date = Nothing
        Dim enr As ModuleGénéral.enrEntêteFichMétéoCipra = Nothing
        ' FileGet fills a structure only through a ValueType reference, so the header is read into
        ' this boxed copy and unboxed with CType afterwards.
        Dim objEntête As System.ValueType = enr
        Dim ligne As String = Nothing
        Dim msg As String
        Dim donnéeAnnée As String = Nothing
        Dim donnéeJour As String = Nothing
        Dim donnéeHeure As String = Nothing

        '-------------------------------------------------------------------
        'Initialisations
        '-------------------------------------------------------------------
        DatesHeuresDébutEtFinAnnée(ANNÉE_COURANTE, startDateAnnéeCour, endDateAnnéeCour)

        '-------------------------------------------------------------------
        'Déterminer la date et l'heure de la prochaine donnée à repérer dans
        '   fichMétéoBrut : le début de l'année courante si le fichier
        '   fichMétéoCipra est vide; autrement, l'heure suivant la dernière
        '   donnée de fichMétéoCipra
        '-------------------------------------------------------------------
        If mblnFichCipVide Then
            ' For an empty Cipra file the target is the first hour of the current year as given by
            ' DatesHeuresDébutEtFinAnnée. In practice only the year matters, because the
            ' empty-file branch of the scan accepts the first line dated in the current year.
            noAnnéeCour = startDateAnnéeCour.Year
            noJourCour = startDateAnnéeCour.DayOfYear
            noHreCour = startDateAnnéeCour.Hour
        Else
            ' Record 1 of the Cipra file is the header; its dateHeureFin is the last hour already
            ' stored.
            FileGet(mNoFichMétéoCipra, objEntête, 1)
            enr = CType(objEntête, ModuleGénéral.enrEntêteFichMétéoCipra)
            ' The hour to look for is one hour after the stored end. For example, an end on day 45
            ' at 23:00 gives day 46 at 0:00, and an end on 31 December at 23:00 moves into the
            ' next year, which the test just below catches.
            dateTemp = enr.dateHeureFin.AddHours(1)

            noAnnéeCour = dateTemp.Year
            noJourCour = dateTemp.DayOfYear
            noHreCour = dateTemp.Hour

            ' A target past the last hour of the current year means the Cipra file already holds
            ' the whole year. The station is skipped after the year's end date and hour are
            ' logged.
            If dateTemp > endDateAnnéeCour Then
                msg = ResolveResString(MÀJ_Msg2(gintLangue), "|1", LaDateJourMoisAuLong(endDateAnnéeCour), _
                    "|2", CStr(endDateAnnéeCour.Hour))
                ÉcrireTexteDansFichierLog(msg)
                ÉcrireSéparateurMsgDansFichierLog()
                ChercheProchaineDonnée = False
                Exit Function
            End If
        End If

        'Convertir l'heure recherchée au format fichMétéoBrut
        noHreCourFormatBrut = noHreCour
        ' Raw files write hours as the hour times 100, so a target hour of 15 becomes 1500 for the
        ' comparison with field 3.
        ConvertirHreFormatCipraAFichMétéoBrut(noHreCourFormatBrut)

        '-------------------------------------------------------------------
        'Créer le tableau des index des lignes de fichMétéoBrut jusqu'à la
        '   ligne recherchée
        '-------------------------------------------------------------------
        Erase mIndexFichMétéoBrut

        ' j indexes mIndexFichMétéoBrut from 0 and i counts raw lines from 1. They advance
        ' together, so entry j always describes line j + 1.
        trouvé = False
        j = 0
        i = 1
        ' Rewinds the sequential raw file so that the index starts at its first line.
        Seek(mNoFichMétéoBrut, 1)
        Do While Not EOF(mNoFichMétéoBrut)

            'Redimensionner le tableau
            ReDim Preserve mIndexFichMétéoBrut(j)

            'Garder le numéro de la ligne qui va être lue dans le fichier
            mIndexFichMétéoBrut(j).noLigne = i

            'Garder la position de la ligne dans le fichier fichMétéoBrut
            mIndexFichMétéoBrut(j).position = Seek(mNoFichMétéoBrut)

            'Lire la ligne
            ligne = LineInput(mNoFichMétéoBrut)

            'Vérifier si la date et l'heure de la ligne sont celles recherchées
            If ExtraitValeurDeLigne(ligne, 1, donnéeAnnée) And ExtraitValeurDeLigne(ligne, 2, donnéeJour) _
                And ExtraitValeurDeLigne(ligne, 3, donnéeHeure) Then
                ' Year, day and hour must each be a non-negative Short and within range before any
                ' comparison. Lines whose leading fields are unreadable still get an index entry
                ' but are otherwise passed over.
                If EstValeurShortPositif(donnéeAnnée) = True Then
                    noAnnée = CInt(donnéeAnnée)
                    If EstValeurShortPositif(donnéeJour) = True Then
                        noJour = CInt(donnéeJour)
                        If JourValide(noJour) = True Then
                            If EstValeurShortPositif(donnéeHeure) = True Then
                                noHre = CInt(donnéeHeure)
                                If HeureValide(noHre) = True Then
                                    'S'il s'agit d'un fichier existant, la donnée recherchée est
                                    'celle qui suit la dernière donnée de fichMétéoCipra; s'il
                                    'sagit d'un nouveau fichier, c'est la première donnée de
                                    'l'année courante
                                    If mblnFichCipVide = False Then
                                        ' For an existing Cipra file, only a line with exactly the
                                        ' target's year, day of year and raw hour matches; earlier
                                        ' and later lines are passed over.
                                        If noAnnée = noAnnéeCour And _
                                            noJour = noJourCour And _
                                            noHre = noHreCourFormatBrut Then
                                            trouvé = True
                                            pIndiceProchaineDonnée = j
                                            Exit Do
                                        End If
                                    Else
                                        ' For a new Cipra file the raw hour is converted back
                                        ' (1300 becomes 13) and the line's date is rebuilt as 1
                                        ' January plus day minus one. So year 2024, day 32, hour
                                        ' 1300 gives 1 February 2024 at 13:00.
                                        hre = noHre
                                        ConvertirHreFormatFichMétéoBrutACipra(hre)
                                        dateTemp = New Date(noAnnée, 1, 1, hre, 0, 0).AddDays(noJour - 1)
                                        ' The first line dated in the current year is the start,
                                        ' and lines from earlier years are skipped. A day 366 in a
                                        ' non-leap year rolls into 1 January of the next year and
                                        ' fails this test.
                                        If dateTemp.Year = ANNÉE_COURANTE Then
                                            trouvé = True
                                            pIndiceProchaineDonnée = j
                                            Exit Do
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            'Passer à la ligne suivante dans fichMétéoBrut
            j = j + 1
            i = i + 1
        Loop

        '-------------------------------------------------------------------
        'Vérifier si la donnée trouvée est valide, inscrire le message
        'd'erreur approprié si nécessaire
        '-------------------------------------------------------------------
        If trouvé Then
            ' The starting line must be complete: 22 commas for 23 fields, all of which pass
            ' NbDonnéesValidesDsLigne. Otherwise the station is not updated at all, since
            ' RemplirTableau would have to begin from a broken line.
            If NbVirgulesDsLigne(ligne) = 22 Then
                If NbDonnéesValidesDsLigne(ligne) = NB_NORMAL_DE_DONNÉES_DS_UNE_LIGNE Then
                    ligneComplète = True
                Else : ligneComplète = False
                End If
            Else
                ligneComplète = False
            End If
            If ligneComplète = True Then
                ChercheProchaineDonnée = True
            Else
                ' The log names the raw file, the line number taken from the index entry that was
                ' found, the line itself and the reason for rejecting it.
                msg = Combine(gstrDossierAnnée, mTabStationsPourMÀJDonnéesMétéo(mNoStation).nomFichMétéoDownloadé) & vbCrLf & _
                    ResolveResString(MÀJ_LIGNE_NO(gintLangue), "|1", CStr(mIndexFichMétéoBrut(pIndiceProchaineDonnée).noLigne)) & _
                    ligne & vbCrLf & _
                    MÀJ_Msg11(gintLangue) & vbCrLf & _
                    MÀJ_Msg28(gintLangue)
                ÉcrireTexteDansFichierLog(msg)
                ÉcrireSéparateurMsgDansFichierLog()
                ChercheProchaineDonnée = False
            End If
            Exit Function
        ElseIf trouvé = False Then
            ' Nothing matched. For an existing Cipra file the last indexed line is read again; if
            ' its date equals the header's end date, the raw file simply holds nothing newer, and
            ' only that notice is logged.
            If mblnFichCipVide = False Then
                '----------------------------------------------
                'Relire la dernière ligne de fichMétéoBrut et vérifier si elle
                'correspond à la dernière donnée de fichMétéoCipra
                '----------------------------------------------
                Seek(mNoFichMétéoBrut, mIndexFichMétéoBrut(UBound(mIndexFichMétéoBrut)).position)
                ligne = LineInput(mNoFichMétéoBrut)

                If ExtraitValeurDeLigne(ligne, 1, donnéeAnnée) And ExtraitValeurDeLigne(ligne, 2, donnéeJour) _
                    And ExtraitValeurDeLigne(ligne, 3, donnéeHeure) Then
                    If EstValeurShortPositif(donnéeAnnée) = True Then
                        noAnnée = CInt(donnéeAnnée)
                        If EstValeurShortPositif(donnéeJour) = True Then
                            noJour = CInt(donnéeJour)
                            If JourValide(noJour) = True Then
                                If EstValeurShortPositif(donnéeHeure) = True Then
                                    noHre = CInt(donnéeHeure)
                                    If HeureValide(noHre) = True Then
                                        ' The raw hour is converted to 0-23 so that it can be
                                        ' compared with dateHeureFin.Hour, together with the year
                                        ' and day of year.
                                        hre = noHre
                                        ConvertirHreFormatFichMétéoBrutACipra(hre)
                                        'Comparer la date de la dernière ligne avec la date de
                                        'la dernière donnée dans fichMétéoCipra
                                        If noAnnée = enr.dateHeureFin.Year And _
                                            noJour = enr.dateHeureFin.DayOfYear And hre = enr.dateHeureFin.Hour Then
                                            msg = MÀJ_Msg3(gintLangue)
                                            ÉcrireTexteDansFichierLog(msg)
                                            ÉcrireSéparateurMsgDansFichierLog()
                                            ChercheProchaineDonnée = False
                                            Exit Function
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' Otherwise the expected line is missing. The message shows the year, day and hour
            ' being sought in raw-file layout, for example 2024,46,0,..., followed by the day and
            ' hour in Cipra form.
            msg = Combine(gstrDossierAnnée, mTabStationsPourMÀJDonnéesMétéo(mNoStation).nomFichMétéoDownloadé) & vbCrLf & _
                MÀJ_Msg1(gintLangue) & noAnnéeCour & "," & noJourCour & "," & noHreCourFormatBrut & ",..." & vbCrLf & _
                ResolveResString(MÀJ_Msg6(gintLangue), "|1", CStr(noJourCour), "|2", CStr(noHreCour)) & vbCrLf & _
                MÀJ_Msg3(gintLangue)
            ÉcrireTexteDansFichierLog(msg)
            ÉcrireSéparateurMsgDansFichierLog()
            ChercheProchaineDonnée = False
        End If

    End Function

    '-------------------------------------------------------------------
    'PROCÉDURE : ConvertirHreFormatCipraAFichMétéoBrut
    'BUT       : Convertir une heure du format utilisé dans le fichier
    '               Cipra (1,2,3,...) au format utilisé dans le fichier
    '               fichMétéoBrut (100,200,300,...)
    '-------------------------------------------------------------------
    Private Sub ConvertirHreFormatCipraAFichMétéoBrut(ByRef heure As Integer)
        ' For example, 15 becomes 1500. No range check is made here; the callers pass hours from 0
        ' to 23.
        heure = heure * 100
    End Sub

    '-------------------------------------------------------------------
    'PROCÉDURE : ConvertirHreFormatFichMétéoBrutACipra
    'BUT       : Convertir une heure du format utilisé dans le fichier
    '               fichMétéoBrut (100,200,300,...) au format utilisé
    '               dans le fichier Cipra (1,2,3,...)
    '-------------------------------------------------------------------
    Private Sub ConvertirHreFormatFichMétéoBrutACipra(ByRef heure As Integer)
        ' The / operator divides as floating point and CInt rounds the result, so 1300 gives 13.
        ' Every caller first passes the value through HeureValide, so the input is a multiple of
        ' 100 and no rounding actually occurs.
        heure = CInt(heure / 100)
    End Sub

    '-------------------------------------------------------------------
    'PROCÉDURE : ConvertirHreFormatFichPrévMétéoBrutACipra
    'BUT       : Ajouter à la date et l'heure d'une prévision météo
    '               (fichier fichPrévMétéoBrut) le fuseau horaire de la station
    '-------------------------------------------------------------------
    Private Sub ConvertirHreFormatFichPrévMétéoBrutACipra(ByVal dateHeureÀConvertir As Date, _
        ByVal fuseauHoraire As Single, ByRef dateHeureConvertie As Date)
        ' The time zone is a Single number of hours, so a fractional offset also shifts the
        ' minutes. For example, a zone of -5 turns 1 January 03:00 into 31 December 22:00 of the
        ' previous year, which RemplirTableauPrévMétéo then skips as outside the current year.
        dateHeureConvertie = dateHeureÀConvertir.AddHours(fuseauHoraire)
    End Sub

    '-------------------------------------------------------------------
    'PROCÉDURE : CorrigerDonnéeExtrême
    'BUT       : Corriger par interpolation linéaire la donnée extrême dont
    '               l'indice est passé en argument
    'NOTE      : La correction par interpolation n'est pas réalisée s'il
    '               n'y a pas de bonne donnée avant et après la donnée
    '               ou si la plage de données invalides dépasse 3 données
    'ARGUMENT  : indiceValeurInvalide : indice de la donnée dans
    '               mTabDonnéesMétéoBrutes
    '-------------------------------------------------------------------
    Private Function CorrigerDonnéeExtrême(ByVal indiceValeurInvalide As Integer) As Boolean
        ' Replaces one out-of-range value, selected by the global gintMétéo and the index
        ' argument, using the nearest good values on each side. It walks backward for a lower
        ' bound, then forward for an upper bound, and interpolates when both exist with at most
        ' three records between them. On success it writes the value into mTabDonnéesMétéoBrutes,
        ' logs it and returns True. Otherwise it logs why and returns False, which makes
        ' CorrigerDonnéesExtrêmeHorsLimite stop the station.
        Dim indiceBorneInférieure As Integer
        Dim indiceBorneSupérieure As Integer
        Dim valeurDonnéeInvalide As Single
        Dim tempo As Single
        Dim ValeurCorrigé As Double
        Dim bonneDonnéeTrouvée As Boolean
        Dim borneInférieureTrouvée As Boolean
        Dim borneSupérieureTrouvée As Boolean
        Dim dateHreComplete As Date
        Dim heureDonnée As Integer
        Dim indiceCourant As Integer
        Dim noHreMinute As Integer
        Dim msg As String
        Dim valeurDébutPluieA As Single
        Dim valeurDébutPluieB As Single
        Dim strNomMois As String
        Dim nomDonnée As String = Nothing
        Dim indexDébut, indexFin, indexIntermédiaire As Integer
        Dim valeurA As Single
        Dim valeurB As Single

        '-------------------------------------------------------------------
        'Initialisation
        '-------------------------------------------------------------------
        CorrigerDonnéeExtrême = False

        '-------------------------------------------------------------------
        'Déterminer le type de donnée invalide et sa valeur
        '-------------------------------------------------------------------
        Select Case gintMétéo
            ' The caller must set gintMétéo before each call. It selects the field read here, the
            ' field validated and written below, and the label used in the message.
            Case EnumMétéo.gintTEMP_MAX_AIR
                nomDonnée = MSG_TEMP_MAX_AIR(gintLangue)
                valeurDonnéeInvalide = mTabDonnéesMétéoBrutes(indiceValeurInvalide).températureMaxAir
            Case EnumMétéo.gintTEMP_MIN_AIR
                nomDonnée = MSG_TEMP_MIN_AIR(gintLangue)
                valeurDonnéeInvalide = mTabDonnéesMétéoBrutes(indiceValeurInvalide).températureMinAir
            Case EnumMétéo.gintTEMP_MOY_AIR
                nomDonnée = MSG_TEMP_MOY_AIR(gintLangue)
                valeurDonnéeInvalide = mTabDonnéesMétéoBrutes(indiceValeurInvalide).températureMoyAir
            Case EnumMétéo.gintHUMIDITÉ
                nomDonnée = MSG_HUM_REL(gintLangue)
                valeurDonnéeInvalide = mTabDonnéesMétéoBrutes(indiceValeurInvalide).humiditéRelative
            Case EnumMétéo.gintQTÉ_PRÉCIPIT
                nomDonnée = MSG_PRÉCIP(gintLangue)
                valeurDonnéeInvalide = mTabDonnéesMétéoBrutes(indiceValeurInvalide).précipitations
            Case EnumMétéo.gintHRE_MINUTE_DÉBUT_PLUIE
                nomDonnée = MSG_HRE_DÉBUT_PLUIE(gintLangue)
                ' The rain start is an Integer field; it is widened to Single here only so that it
                ' can be shown in the message.
                valeurDonnéeInvalide = mTabDonnéesMétéoBrutes(indiceValeurInvalide).débutPluieHeureMinute
            Case EnumMétéo.gintSOLEIL
                nomDonnée = MSG_RAD_SOLAIRE(gintLangue)
                valeurDonnéeInvalide = mTabDonnéesMétéoBrutes(indiceValeurInvalide).radiationSolaire
            Case EnumMétéo.gintTEMP_AIR_5_CM
                nomDonnée = MSG_TEMP_AIR_5CM(gintLangue)
                valeurDonnéeInvalide = mTabDonnéesMétéoBrutes(indiceValeurInvalide).températureAir5cm
            Case EnumMétéo.gintTEMP_SOL_5_CM
                nomDonnée = MSG_TEMP_SOL_5CM(gintLangue)
                valeurDonnéeInvalide = mTabDonnéesMétéoBrutes(indiceValeurInvalide).températureDuSol5cm
            Case EnumMétéo.gintTEMP_SOL_10_CM
                nomDonnée = MSG_TEMP_SOL_10CM(gintLangue)
                valeurDonnéeInvalide = mTabDonnéesMétéoBrutes(indiceValeurInvalide).températureDuSol10cm
            Case EnumMétéo.gintTEMP_SOL_20_CM
                nomDonnée = MSG_TEMP_SOL_20CM(gintLangue)
                valeurDonnéeInvalide = mTabDonnéesMétéoBrutes(indiceValeurInvalide).températureDuSol20cm
            Case EnumMétéo.gintTEMP_SOL_50_CM
                nomDonnée = MSG_TEMP_SOL_50CM(gintLangue)
                valeurDonnéeInvalide = mTabDonnéesMétéoBrutes(indiceValeurInvalide).températureDuSol50cm
            Case EnumMétéo.gintVITESSE_VENT
                nomDonnée = MSG_VIT_VENT(gintLangue)
                valeurDonnéeInvalide = mTabDonnéesMétéoBrutes(indiceValeurInvalide).vitesseVent
            Case EnumMétéo.gintDIRECTION_VENT
                nomDonnée = MSG_DIR_VENT(gintLangue)
                valeurDonnéeInvalide = mTabDonnéesMétéoBrutes(indiceValeurInvalide).directionVent
            Case EnumMétéo.gintPRESSION_ATMOS
                nomDonnée = MSG_PRESSION_ATMOS(gintLangue)
                valeurDonnéeInvalide = mTabDonnéesMétéoBrutes(indiceValeurInvalide).pressionAtmos
            Case EnumMétéo.gintMOUILLURE_FEUILLAGE_INDICE_RELATIF
                nomDonnée = MSG_MOUIL_FEUIL_IND_REL(gintLangue)
                valeurDonnéeInvalide = mTabDonnéesMétéoBrutes(indiceValeurInvalide).mouillureFeuillageIndiceRelatif
            Case EnumMétéo.gintMOUILLURE_FEUILLAGE_MIN_AU_DESSUS_SEUIL
                nomDonnée = MSG_MOUIL_FEUIL_NB_MIN(gintLangue)
                valeurDonnéeInvalide = mTabDonnéesMétéoBrutes(indiceValeurInvalide).mouillureFeuillageNbMinAuDessusSeuil
        End Select

        '-------------------------------------------------------------------
        'Composer le message sur la donnée invalide que l'on tente de corriger
        '-------------------------------------------------------------------
        strNomMois = LaDateJourMoisAnnéeAuLong(mTabDonnéesMétéoBrutes(indiceValeurInvalide).dateHeure)
        ' The message opens with the raw file, the date and hour, the invalid value, and the Cipra
        ' file the value was headed for. The outcome is appended further down before the message
        ' is logged.
        heureDonnée = mTabDonnéesMétéoBrutes(indiceValeurInvalide).dateHeure.Hour
        msg = Combine(gstrDossierAnnée, mTabStationsPourMÀJDonnéesMétéo(mNoStation).nomFichMétéoDownloadé) & Space(2) & _
            strNomMois & ", " & heureDonnée & "h00" & vbCrLf & _
            nomDonnée & " = " & valeurDonnéeInvalide & vbCrLf & _
            MÀJ_Msg22(gintLangue) & vbCrLf & _
            Combine(gstrDossierAnnée, mTabStationsPourMÀJDonnéesMétéo(mNoStation).nomFichMétéoCipra) & Space(2) & _
            strNomMois & ", " & heureDonnée & "h00" & vbCrLf

        '-------------------------------------------------------------------
        'Trouver les bonnes données avant et après la donnée invalide
        '-------------------------------------------------------------------
        bonneDonnéeTrouvée = False
        ' The search runs in two phases within one loop. While borneInférieureTrouvée is False it
        ' steps backward; afterwards it restarts at the invalid index and steps forward.
        borneInférieureTrouvée = False
        borneSupérieureTrouvée = False

        indiceCourant = indiceValeurInvalide
        Do
            ' The cursor moves before the edge test, so each phase examines the neighbours one at
            ' a time, moving outward from the invalid record.
            If Not borneInférieureTrouvée Then
                'Chercher la bonne donnée précédant la donnée invalide
                indiceCourant = indiceCourant - 1
                ' The walk ran off the start of the array, so no correction is made. The message
                ' distinguishes an invalid value in the very first record from one that merely has
                ' no good value before it.
                If indiceCourant < LBound(mTabDonnéesMétéoBrutes) Then
                    If indiceValeurInvalide = LBound(mTabDonnéesMétéoBrutes) Then
                        msg = msg & MÀJ_Msg16(gintLangue) & vbCrLf
                    Else
                        msg = msg & MÀJ_Msg17(gintLangue) & vbCrLf
                    End If
                    Exit Do
                End If
            Else
                'Chercher la bonne donnée suivant la donnée invalide
                indiceCourant = indiceCourant + 1
                ' The same check for the end of the array; at this point the lower bound has
                ' already been found.
                If indiceCourant > UBound(mTabDonnéesMétéoBrutes) Then
                    If indiceValeurInvalide = UBound(mTabDonnéesMétéoBrutes) Then
                        msg = msg & MÀJ_Msg18(gintLangue) & vbCrLf
                    Else
                        msg = msg & MÀJ_Msg19(gintLangue) & vbCrLf
                    End If
                    Exit Do
                End If
            End If

            ' Placeholder records for missing hours are never accepted as bounds. The walk steps
            ' over them, so they still count in the distance between the bounds.
            If Not mTabDonnéesMétéoBrutes(indiceCourant).donnéeManquante Then
                'Déterminer si la donnée testée est valide
                With mTabDonnéesMétéoBrutes(indiceCourant)
                    Select Case gintMétéo
                        Case EnumMétéo.gintTEMP_MAX_AIR
                            If EstValideTempératureAir(.températureMaxAir) Then bonneDonnéeTrouvée = True
                        Case EnumMétéo.gintTEMP_MIN_AIR
                            If EstValideTempératureAir(.températureMinAir) Then bonneDonnéeTrouvée = True
                        Case EnumMétéo.gintTEMP_MOY_AIR
                            If EstValideTempératureAir(.températureMoyAir) Then bonneDonnéeTrouvée = True
                        Case EnumMétéo.gintHUMIDITÉ
                            If EstValideHumiditéRelative(.humiditéRelative) Then bonneDonnéeTrouvée = True
                        Case EnumMétéo.gintQTÉ_PRÉCIPIT
                            If EstValidePrécipitations(.précipitations) Then bonneDonnéeTrouvée = True
                        Case EnumMétéo.gintHRE_MINUTE_DÉBUT_PLUIE
                            ' A rain start is good when it falls in the hour ending at the
                            ' record's hour. The sensor-absent code also counts as a good bound,
                            ' here and for every field below.
                            If EstValideDébutPluieHeureMinute(.débutPluieHeureMinute, .dateHeure.Hour) Then
                                bonneDonnéeTrouvée = True
                            ElseIf .débutPluieHeureMinute = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                                bonneDonnéeTrouvée = True
                            End If
                        Case EnumMétéo.gintSOLEIL
                            If EstValideRadiationSolaire(.radiationSolaire) Then
                                bonneDonnéeTrouvée = True
                            ElseIf .radiationSolaire = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                                bonneDonnéeTrouvée = True
                            End If
                        Case EnumMétéo.gintTEMP_AIR_5_CM
                            If EstValideTempératureAir(.températureAir5cm) Then
                                bonneDonnéeTrouvée = True
                            ElseIf .températureAir5cm = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                                bonneDonnéeTrouvée = True
                            End If
                        Case EnumMétéo.gintTEMP_SOL_5_CM
                            If EstValideTempératureSol(.températureDuSol5cm) Then
                                bonneDonnéeTrouvée = True
                            ElseIf .températureDuSol5cm = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                                bonneDonnéeTrouvée = True
                            End If
                        Case EnumMétéo.gintTEMP_SOL_10_CM
                            If EstValideTempératureSol(.températureDuSol10cm) Then
                                bonneDonnéeTrouvée = True
                            ElseIf .températureDuSol10cm = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                                bonneDonnéeTrouvée = True
                            End If
                        Case EnumMétéo.gintTEMP_SOL_20_CM
                            If EstValideTempératureSol(.températureDuSol20cm) Then
                                bonneDonnéeTrouvée = True
                            ElseIf .températureDuSol20cm = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                                bonneDonnéeTrouvée = True
                            End If
                        Case EnumMétéo.gintTEMP_SOL_50_CM
                            If EstValideTempératureSol(.températureDuSol50cm) Then
                                bonneDonnéeTrouvée = True
                            ElseIf .températureDuSol50cm = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                                bonneDonnéeTrouvée = True
                            End If
                        Case EnumMétéo.gintVITESSE_VENT
                            If EstValideVitesseVent(.vitesseVent) Then
                                bonneDonnéeTrouvée = True
                            ElseIf .vitesseVent = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                                bonneDonnéeTrouvée = True
                            End If
                        Case EnumMétéo.gintDIRECTION_VENT
                            If EstValideDirectionVent(.directionVent) Then
                                bonneDonnéeTrouvée = True
                            ElseIf .directionVent = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                                bonneDonnéeTrouvée = True
                            End If
                        Case EnumMétéo.gintPRESSION_ATMOS
                            If EstValidePressionAtmosphérique(.pressionAtmos) Then
                                bonneDonnéeTrouvée = True
                            ElseIf .pressionAtmos = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                                bonneDonnéeTrouvée = True
                            End If
                        Case EnumMétéo.gintMOUILLURE_FEUILLAGE_INDICE_RELATIF
                            If EstValideMouillureFeuillageIndiceRelatif(.mouillureFeuillageIndiceRelatif) Then
                                bonneDonnéeTrouvée = True
                            ElseIf .mouillureFeuillageIndiceRelatif = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                                bonneDonnéeTrouvée = True
                            End If
                        Case EnumMétéo.gintMOUILLURE_FEUILLAGE_MIN_AU_DESSUS_SEUIL
                            If EstValideMouillureFeuillageNbMinutes(.mouillureFeuillageNbMinAuDessusSeuil) Then
                                bonneDonnéeTrouvée = True
                            ElseIf .mouillureFeuillageNbMinAuDessusSeuil = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                                bonneDonnéeTrouvée = True
                            End If
                    End Select
                End With

                ' The first good value ends the backward phase. Its index is kept, the flag is
                ' cleared, and the cursor goes back to the invalid record so that the forward
                ' phase starts right after it.
                If bonneDonnéeTrouvée Then
                    If Not borneInférieureTrouvée Then
                        borneInférieureTrouvée = True
                        indiceBorneInférieure = indiceCourant
                        bonneDonnéeTrouvée = False
                        indiceCourant = indiceValeurInvalide
                    Else
                        borneSupérieureTrouvée = True
                        indiceBorneSupérieure = indiceCourant
                        ' The second good value completes the pair of bounds.
                        Exit Do
                    End If
                End If
            End If
        Loop

        ' Both bounds must exist. If either search reached the edge of the array, the code falls
        ' through to the failure message.
        If borneInférieureTrouvée And borneSupérieureTrouvée Then
            ' Counts the records strictly between the bounds, whether missing or invalid. Bounds
            ' at 10 and 14 leave 3 records and allow interpolation; bounds at 10 and 15 leave 4
            ' and are refused.
            If indiceBorneSupérieure - indiceBorneInférieure - 1 > 3 Then
                'Plage de données invalides trop grande pour interpoler
                msg = msg & MÀJ_Msg20(gintLangue) & vbCrLf
            Else
                ' Array indices serve as the time axis. This works because consecutive elements
                ' are one hour apart, placeholders included.
                indexDébut = indiceBorneInférieure
                indexFin = indiceBorneSupérieure
                indexIntermédiaire = indiceValeurInvalide
                Select Case gintMétéo
                    Case EnumMétéo.gintTEMP_MAX_AIR
                        valeurA = mTabDonnéesMétéoBrutes(indiceBorneInférieure).températureMaxAir
                        valeurB = mTabDonnéesMétéoBrutes(indiceBorneSupérieure).températureMaxAir
                        ' InterpolationLinéaire receives the indices and values of the two bounds
                        ' and the target index, and returns the estimate in ValeurCorrigé.
                        ModuleGénéral.InterpolationLinéaire(indexDébut, valeurA, indexFin, valeurB, indexIntermédiaire, ValeurCorrigé)
                        ' Formatting to three decimals and converting with CSng rounds the stored
                        ' value, so 12.34567 is stored as 12.346. tempo keeps the unrounded value
                        ' for the message.
                        mTabDonnéesMétéoBrutes(indiceValeurInvalide).températureMaxAir = CSng(Format(ValeurCorrigé, "0.000"))
                        tempo = CSng(ValeurCorrigé)
                    Case EnumMétéo.gintTEMP_MIN_AIR
                        valeurA = mTabDonnéesMétéoBrutes(indiceBorneInférieure).températureMinAir
                        valeurB = mTabDonnéesMétéoBrutes(indiceBorneSupérieure).températureMinAir
                        ModuleGénéral.InterpolationLinéaire(indexDébut, valeurA, indexFin, valeurB, indexIntermédiaire, ValeurCorrigé)
                        mTabDonnéesMétéoBrutes(indiceValeurInvalide).températureMinAir = CSng(Format(ValeurCorrigé, "0.000"))
                        tempo = CSng(ValeurCorrigé)
                    Case EnumMétéo.gintTEMP_MOY_AIR
                        valeurA = mTabDonnéesMétéoBrutes(indiceBorneInférieure).températureMoyAir
                        valeurB = mTabDonnéesMétéoBrutes(indiceBorneSupérieure).températureMoyAir
                        ModuleGénéral.InterpolationLinéaire(indexDébut, valeurA, indexFin, valeurB, indexIntermédiaire, ValeurCorrigé)
                        mTabDonnéesMétéoBrutes(indiceValeurInvalide).températureMoyAir = CSng(Format(ValeurCorrigé, "0.000"))
                        tempo = CSng(ValeurCorrigé)
                    Case EnumMétéo.gintHUMIDITÉ
                        valeurA = mTabDonnéesMétéoBrutes(indiceBorneInférieure).humiditéRelative
                        valeurB = mTabDonnéesMétéoBrutes(indiceBorneSupérieure).humiditéRelative
                        ModuleGénéral.InterpolationLinéaire(indexDébut, valeurA, indexFin, valeurB, indexIntermédiaire, ValeurCorrigé)
                        mTabDonnéesMétéoBrutes(indiceValeurInvalide).humiditéRelative = CSng(Format(ValeurCorrigé, "0.000"))
                        tempo = CSng(ValeurCorrigé)
                    Case EnumMétéo.gintQTÉ_PRÉCIPIT
                        valeurA = mTabDonnéesMétéoBrutes(indiceBorneInférieure).précipitations
                        valeurB = mTabDonnéesMétéoBrutes(indiceBorneSupérieure).précipitations
                        ModuleGénéral.InterpolationLinéaire(indexDébut, valeurA, indexFin, valeurB, indexIntermédiaire, ValeurCorrigé)
                        mTabDonnéesMétéoBrutes(indiceValeurInvalide).précipitations = CSng(Format(ValeurCorrigé, "0.000"))
                        tempo = CSng(ValeurCorrigé)
                    ' The rain start is not interpolated. When both bounds hold real sensor
                    ' values, it is rebuilt from the record's own hour and precipitation.
                    Case EnumMétéo.gintHRE_MINUTE_DÉBUT_PLUIE
                        valeurDébutPluieA = mTabDonnéesMétéoBrutes(indiceBorneInférieure).débutPluieHeureMinute
                        valeurDébutPluieB = mTabDonnéesMétéoBrutes(indiceBorneSupérieure).débutPluieHeureMinute
                        If valeurDébutPluieA <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT And valeurDébutPluieB <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                            ' If it rained in the hour, the start is set to the half hour before.
                            ' A record at 14:00 gets 1330, and one at 0:00 gets 2330, because
                            ' subtracting 30 minutes crosses midnight. Without rain it becomes the
                            ' record's own hour, such as 1400, which
                            ' EstValideDébutPluieHeureMinute also accepts.
                            If mTabDonnéesMétéoBrutes(indiceValeurInvalide).précipitations > 0 Then
                                dateHreComplete = mTabDonnéesMétéoBrutes(indiceValeurInvalide).dateHeure.AddMinutes(-30)
                                noHreMinute = dateHreComplete.Hour * 100 + 30
                            Else
                                noHreMinute = mTabDonnéesMétéoBrutes(indiceValeurInvalide).dateHeure.Hour * 100
                            End If
                        Else
                            ' If either bound carries the sensor-absent code, the rain start is
                            ' given that code as well.
                            noHreMinute = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
                        End If
                        mTabDonnéesMétéoBrutes(indiceValeurInvalide).débutPluieHeureMinute = noHreMinute
                        tempo = noHreMinute
                    Case EnumMétéo.gintSOLEIL
                        valeurA = mTabDonnéesMétéoBrutes(indiceBorneInférieure).radiationSolaire
                        valeurB = mTabDonnéesMétéoBrutes(indiceBorneSupérieure).radiationSolaire
                        ' For every field from solar radiation on, a bound carrying the
                        ' sensor-absent code makes the result that code rather than an
                        ' interpolated number.
                        If valeurA <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT And valeurB <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                            ModuleGénéral.InterpolationLinéaire(indexDébut, valeurA, indexFin, valeurB, indexIntermédiaire, ValeurCorrigé)
                        Else
                            ValeurCorrigé = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
                        End If
                        mTabDonnéesMétéoBrutes(indiceValeurInvalide).radiationSolaire = CSng(Format(ValeurCorrigé, "0.000"))
                        tempo = CSng(ValeurCorrigé)
                    Case EnumMétéo.gintTEMP_AIR_5_CM
                        valeurA = mTabDonnéesMétéoBrutes(indiceBorneInférieure).températureAir5cm
                        valeurB = mTabDonnéesMétéoBrutes(indiceBorneSupérieure).températureAir5cm
                        If valeurA <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT And valeurB <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                            ModuleGénéral.InterpolationLinéaire(indexDébut, valeurA, indexFin, valeurB, indexIntermédiaire, ValeurCorrigé)
                        Else
                            ValeurCorrigé = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
                        End If
                        mTabDonnéesMétéoBrutes(indiceValeurInvalide).températureAir5cm = CSng(Format(ValeurCorrigé, "0.000"))
                        tempo = CSng(ValeurCorrigé)
                    Case EnumMétéo.gintTEMP_SOL_5_CM
                        valeurA = mTabDonnéesMétéoBrutes(indiceBorneInférieure).températureDuSol5cm
                        valeurB = mTabDonnéesMétéoBrutes(indiceBorneSupérieure).températureDuSol5cm
                        If valeurA <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT And valeurB <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                            ModuleGénéral.InterpolationLinéaire(indexDébut, valeurA, indexFin, valeurB, indexIntermédiaire, ValeurCorrigé)
                        Else
                            ValeurCorrigé = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
                        End If
                        mTabDonnéesMétéoBrutes(indiceValeurInvalide).températureDuSol5cm = CSng(Format(ValeurCorrigé, "0.000"))
                        tempo = CSng(ValeurCorrigé)
                    Case EnumMétéo.gintTEMP_SOL_10_CM
                        valeurA = mTabDonnéesMétéoBrutes(indiceBorneInférieure).températureDuSol10cm
                        valeurB = mTabDonnéesMétéoBrutes(indiceBorneSupérieure).températureDuSol10cm
                        If valeurA <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT And valeurB <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                            ModuleGénéral.InterpolationLinéaire(indexDébut, valeurA, indexFin, valeurB, indexIntermédiaire, ValeurCorrigé)
                        Else
                            ValeurCorrigé = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
                        End If
                        mTabDonnéesMétéoBrutes(indiceValeurInvalide).températureDuSol10cm = CSng(Format(ValeurCorrigé, "0.000"))
                        tempo = CSng(ValeurCorrigé)
                    Case EnumMétéo.gintTEMP_SOL_20_CM
                        valeurA = mTabDonnéesMétéoBrutes(indiceBorneInférieure).températureDuSol20cm
                        valeurB = mTabDonnéesMétéoBrutes(indiceBorneSupérieure).températureDuSol20cm
                        If valeurA <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT And valeurB <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                            ModuleGénéral.InterpolationLinéaire(indexDébut, valeurA, indexFin, valeurB, indexIntermédiaire, ValeurCorrigé)
                        Else
                            ValeurCorrigé = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
                        End If
                        mTabDonnéesMétéoBrutes(indiceValeurInvalide).températureDuSol20cm = CSng(Format(ValeurCorrigé, "0.000"))
                        tempo = CSng(ValeurCorrigé)
                    Case EnumMétéo.gintTEMP_SOL_50_CM
                        valeurA = mTabDonnéesMétéoBrutes(indiceBorneInférieure).températureDuSol50cm
                        valeurB = mTabDonnéesMétéoBrutes(indiceBorneSupérieure).températureDuSol50cm
                        If valeurA <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT And valeurB <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                            ModuleGénéral.InterpolationLinéaire(indexDébut, valeurA, indexFin, valeurB, indexIntermédiaire, ValeurCorrigé)
                        Else
                            ValeurCorrigé = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
                        End If
                        mTabDonnéesMétéoBrutes(indiceValeurInvalide).températureDuSol50cm = CSng(Format(ValeurCorrigé, "0.000"))
                        tempo = CSng(ValeurCorrigé)
                    Case EnumMétéo.gintVITESSE_VENT
                        valeurA = mTabDonnéesMétéoBrutes(indiceBorneInférieure).vitesseVent
                        valeurB = mTabDonnéesMétéoBrutes(indiceBorneSupérieure).vitesseVent
                        If valeurA <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT And valeurB <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                            ModuleGénéral.InterpolationLinéaire(indexDébut, valeurA, indexFin, valeurB, indexIntermédiaire, ValeurCorrigé)
                        Else
                            ValeurCorrigé = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
                        End If
                        mTabDonnéesMétéoBrutes(indiceValeurInvalide).vitesseVent = CSng(Format(ValeurCorrigé, "0.000"))
                        tempo = CSng(ValeurCorrigé)
                    Case EnumMétéo.gintDIRECTION_VENT
                        valeurA = mTabDonnéesMétéoBrutes(indiceBorneInférieure).directionVent
                        valeurB = mTabDonnéesMétéoBrutes(indiceBorneSupérieure).directionVent
                        If valeurA <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT And valeurB <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                            ' Wind direction goes through its own routine,
                            ' InterpolationLinéaireDirectionVent, which takes the same arguments.
                            ModuleGénéral.InterpolationLinéaireDirectionVent(indexDébut, valeurA, indexFin, valeurB, indexIntermédiaire, ValeurCorrigé)
                        Else
                            ValeurCorrigé = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
                        End If
                        mTabDonnéesMétéoBrutes(indiceValeurInvalide).directionVent = CSng(Format(ValeurCorrigé, "0.000"))
                        tempo = CSng(ValeurCorrigé)
                    Case EnumMétéo.gintPRESSION_ATMOS
                        valeurA = mTabDonnéesMétéoBrutes(indiceBorneInférieure).pressionAtmos
                        valeurB = mTabDonnéesMétéoBrutes(indiceBorneSupérieure).pressionAtmos
                        If valeurA <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT And valeurB <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                            ModuleGénéral.InterpolationLinéaire(indexDébut, valeurA, indexFin, valeurB, indexIntermédiaire, ValeurCorrigé)
                        Else
                            ValeurCorrigé = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
                        End If
                        mTabDonnéesMétéoBrutes(indiceValeurInvalide).pressionAtmos = CSng(Format(ValeurCorrigé, "0.000"))
                        tempo = CSng(ValeurCorrigé)
                    Case EnumMétéo.gintMOUILLURE_FEUILLAGE_INDICE_RELATIF
                        valeurA = mTabDonnéesMétéoBrutes(indiceBorneInférieure).mouillureFeuillageIndiceRelatif
                        valeurB = mTabDonnéesMétéoBrutes(indiceBorneSupérieure).mouillureFeuillageIndiceRelatif
                        If valeurA <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT And valeurB <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                            ModuleGénéral.InterpolationLinéaire(indexDébut, valeurA, indexFin, valeurB, indexIntermédiaire, ValeurCorrigé)
                        Else
                            ValeurCorrigé = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
                        End If
                        mTabDonnéesMétéoBrutes(indiceValeurInvalide).mouillureFeuillageIndiceRelatif = CSng(Format(ValeurCorrigé, "0.000"))
                        tempo = CSng(ValeurCorrigé)
                    Case EnumMétéo.gintMOUILLURE_FEUILLAGE_MIN_AU_DESSUS_SEUIL
                        valeurA = mTabDonnéesMétéoBrutes(indiceBorneInférieure).mouillureFeuillageNbMinAuDessusSeuil
                        valeurB = mTabDonnéesMétéoBrutes(indiceBorneSupérieure).mouillureFeuillageNbMinAuDessusSeuil
                        If valeurA <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT And valeurB <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                            ModuleGénéral.InterpolationLinéaire(indexDébut, valeurA, indexFin, valeurB, indexIntermédiaire, ValeurCorrigé)
                        Else
                            ValeurCorrigé = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
                        End If
                        ' This field is an Integer, so the estimate is rounded with CInt instead
                        ' of being formatted to three decimals.
                        mTabDonnéesMétéoBrutes(indiceValeurInvalide).mouillureFeuillageNbMinAuDessusSeuil = CInt(ValeurCorrigé)
                        tempo = CSng(ValeurCorrigé)
                End Select

                'Écrire le message d'interpolation
                msg = msg & MÀJ_Msg21(gintLangue) & vbCrLf & _
                    MÀJ_Msg23(gintLangue) & " = " & CStr(tempo)
                ÉcrireTexteDansFichierLog(msg)
                ÉcrireSéparateurMsgDansFichierLog()
                ' The only success exit, reached after the message with the new value has been
                ' logged.
                CorrigerDonnéeExtrême = True
                Exit Function
            End If
        End If

        'La donnée n'a pu être corrigée
        msg = msg & MÀJ_Msg28(gintLangue)
        ÉcrireTexteDansFichierLog(msg)
        ÉcrireSéparateurMsgDansFichierLog()
    End Function

    '-------------------------------------------------------------------
    'PROCÉDURE : CorrigerDonnéesExtrêmeHorsLimite
    'BUT       : Appeler CorrigerDonnéeExtrême pour chaque donnée hors limite
    '               de chaque type de données météo
    'RETOUR    : False si une donnée n'a pu être corrigée, True autrement
    '-------------------------------------------------------------------
    Private Function CorrigerDonnéesExtrêmeHorsLimite() As Boolean
        ' Scans every non-placeholder record in order. For each field outside its valid range it
        ' sets gintMétéo and calls CorrigerDonnéeExtrême. The first value that cannot be corrected
        ' returns False at once, leaving later records unchecked. Corrections are written back
        ' into the array, so a value fixed in an earlier record can serve as a bound for a later
        ' one.
        Dim valeurMétéo As Boolean
        Dim compteur As Integer
        For compteur = LBound(mTabDonnéesMétéoBrutes) To UBound(mTabDonnéesMétéoBrutes)
            If mTabDonnéesMétéoBrutes(compteur).donnéeManquante <> True Then
                With mTabDonnéesMétéoBrutes(compteur)
                    ' The three air temperatures, humidity and precipitation are tested without an
                    ' exemption for the sensor-absent code. If that code lies outside the field's
                    ' range, it is sent for correction like any other value.
                    If EstValideTempératureAir(.températureMaxAir) = False Then
                        ' gintMétéo is the only way CorrigerDonnéeExtrême learns which field to
                        ' fix, so it is set immediately before each call.
                        gintMétéo = EnumMétéo.gintTEMP_MAX_AIR
                        valeurMétéo = CorrigerDonnéeExtrême(compteur)
                        If valeurMétéo = False Then
                            CorrigerDonnéesExtrêmeHorsLimite = False
                            Exit Function
                        End If
                    End If
                    If EstValideTempératureAir(.températureMinAir) = False Then
                        gintMétéo = EnumMétéo.gintTEMP_MIN_AIR
                        valeurMétéo = CorrigerDonnéeExtrême(compteur)
                        If valeurMétéo = False Then
                            CorrigerDonnéesExtrêmeHorsLimite = False
                            Exit Function
                        End If
                    End If
                    If EstValideTempératureAir(.températureMoyAir) = False Then
                        gintMétéo = EnumMétéo.gintTEMP_MOY_AIR
                        valeurMétéo = CorrigerDonnéeExtrême(compteur)
                        If valeurMétéo = False Then
                            CorrigerDonnéesExtrêmeHorsLimite = False
                            Exit Function
                        End If
                    End If
                    If EstValideHumiditéRelative(.humiditéRelative) = False Then
                        gintMétéo = EnumMétéo.gintHUMIDITÉ
                        valeurMétéo = CorrigerDonnéeExtrême(compteur)
                        If valeurMétéo = False Then
                            CorrigerDonnéesExtrêmeHorsLimite = False
                            Exit Function
                        End If
                    End If
                    If EstValidePrécipitations(.précipitations) = False Then
                        gintMétéo = EnumMétéo.gintQTÉ_PRÉCIPIT
                        valeurMétéo = CorrigerDonnéeExtrême(compteur)
                        If valeurMétéo = False Then
                            CorrigerDonnéesExtrêmeHorsLimite = False
                            Exit Function
                        End If
                    End If
                    ' From the rain start onward, a value equal to the sensor-absent code is
                    ' skipped rather than corrected.
                    If EstValideDébutPluieHeureMinute(.débutPluieHeureMinute, .dateHeure.Hour) = False And _
                        .débutPluieHeureMinute <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                        gintMétéo = EnumMétéo.gintHRE_MINUTE_DÉBUT_PLUIE
                        valeurMétéo = CorrigerDonnéeExtrême(compteur)
                        If valeurMétéo = False Then
                            CorrigerDonnéesExtrêmeHorsLimite = False
                            Exit Function
                        End If
                    End If
                    If EstValideRadiationSolaire(.radiationSolaire) = False And .radiationSolaire <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                        gintMétéo = EnumMétéo.gintSOLEIL
                        valeurMétéo = CorrigerDonnéeExtrême(compteur)
                        If valeurMétéo = False Then
                            CorrigerDonnéesExtrêmeHorsLimite = False
                            Exit Function
                        End If
                    End If
                    If EstValideTempératureAir(.températureAir5cm) = False And .températureAir5cm <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                        gintMétéo = EnumMétéo.gintTEMP_AIR_5_CM
                        valeurMétéo = CorrigerDonnéeExtrême(compteur)
                        If valeurMétéo = False Then
                            CorrigerDonnéesExtrêmeHorsLimite = False
                            Exit Function
                        End If
                    End If
                    If EstValideTempératureSol(.températureDuSol5cm) = False And .températureDuSol5cm <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                        gintMétéo = EnumMétéo.gintTEMP_SOL_5_CM
                        valeurMétéo = CorrigerDonnéeExtrême(compteur)
                        If valeurMétéo = False Then
                            CorrigerDonnéesExtrêmeHorsLimite = False
                            Exit Function
                        End If
                    End If
                    If EstValideTempératureSol(.températureDuSol10cm) = False And .températureDuSol10cm <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                        gintMétéo = EnumMétéo.gintTEMP_SOL_10_CM
                        valeurMétéo = CorrigerDonnéeExtrême(compteur)
                        If valeurMétéo = False Then
                            CorrigerDonnéesExtrêmeHorsLimite = False
                            Exit Function
                        End If
                    End If
                    If EstValideTempératureSol(.températureDuSol20cm) = False And .températureDuSol20cm <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                        gintMétéo = EnumMétéo.gintTEMP_SOL_20_CM
                        valeurMétéo = CorrigerDonnéeExtrême(compteur)
                        If valeurMétéo = False Then
                            CorrigerDonnéesExtrêmeHorsLimite = False
                            Exit Function
                        End If
                    End If
                    If EstValideTempératureSol(.températureDuSol50cm) = False And .températureDuSol50cm <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                        gintMétéo = EnumMétéo.gintTEMP_SOL_50_CM
                        valeurMétéo = CorrigerDonnéeExtrême(compteur)
                        If valeurMétéo = False Then
                            CorrigerDonnéesExtrêmeHorsLimite = False
                            Exit Function
                        End If
                    End If
                    If EstValideVitesseVent(.vitesseVent) = False And .vitesseVent <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                        gintMétéo = EnumMétéo.gintVITESSE_VENT
                        valeurMétéo = CorrigerDonnéeExtrême(compteur)
                        If valeurMétéo = False Then
                            CorrigerDonnéesExtrêmeHorsLimite = False
                            Exit Function
                        End If
                    End If
                    If EstValideDirectionVent(.directionVent) = False And .directionVent <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                        gintMétéo = EnumMétéo.gintDIRECTION_VENT
                        valeurMétéo = CorrigerDonnéeExtrême(compteur)
                        If valeurMétéo = False Then
                            CorrigerDonnéesExtrêmeHorsLimite = False
                            Exit Function
                        End If
                    End If
                    If EstValidePressionAtmosphérique(.pressionAtmos) = False And .pressionAtmos <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                        gintMétéo = EnumMétéo.gintPRESSION_ATMOS
                        valeurMétéo = CorrigerDonnéeExtrême(compteur)
                        If valeurMétéo = False Then
                            CorrigerDonnéesExtrêmeHorsLimite = False
                            Exit Function
                        End If
                    End If
                    If EstValideMouillureFeuillageIndiceRelatif(.mouillureFeuillageIndiceRelatif) = False And _
                        .mouillureFeuillageIndiceRelatif <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                        gintMétéo = EnumMétéo.gintMOUILLURE_FEUILLAGE_INDICE_RELATIF
                        valeurMétéo = CorrigerDonnéeExtrême(compteur)
                        If valeurMétéo = False Then
                            CorrigerDonnéesExtrêmeHorsLimite = False
                            Exit Function
                        End If
                    End If
                    If EstValideMouillureFeuillageNbMinutes(.mouillureFeuillageNbMinAuDessusSeuil) = False And _
                        .mouillureFeuillageNbMinAuDessusSeuil <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                        gintMétéo = EnumMétéo.gintMOUILLURE_FEUILLAGE_MIN_AU_DESSUS_SEUIL
                        valeurMétéo = CorrigerDonnéeExtrême(compteur)
                        If valeurMétéo = False Then
                            CorrigerDonnéesExtrêmeHorsLimite = False
                            Exit Function
                        End If
                    End If
                End With
            End If
        Next compteur
        ' Reached only when every out-of-range value has been corrected.
        CorrigerDonnéesExtrêmeHorsLimite = True
    End Function

    '-------------------------------------------------------------------
    'PROCÉDURE : CorrigerDonnéesLégerHorsLimite
    'BUT       : Corriger les données légèrement hors limite (humidité
    '               relative et radiation solaire) en leur donnant la
    '               valeur limite la plus proche
    '--------------------------------------------------------------------
    Private Sub CorrigerDonnéesLégerHorsLimite()
        ' Clamps small overshoots before CorrigerDonnéesExtrêmeHorsLimite runs, so these values
        ' move to the nearest limit instead of being interpolated or stopping the station.
        ' Placeholder records are skipped. Humidity and solar radiation are the only fields
        ' handled, and every change except the smallest humidity excess is logged.
        Dim indice As Integer
        Dim heure As Integer
        Dim msg As String
        Dim valeurInvalide As Single
        Dim valeurCorrigée As Single
        Dim nomMois As String
        Dim nomDonnée As String

        For indice = LBound(mTabDonnéesMétéoBrutes) To UBound(mTabDonnéesMétéoBrutes)
            If mTabDonnéesMétéoBrutes(indice).donnéeManquante <> True Then
                'Humidité relative
                If mTabDonnéesMétéoBrutes(indice).humiditéRelative < HUM_POURCENT_MIN And _
                    mTabDonnéesMétéoBrutes(indice).humiditéRelative >= -5 Then
                    ' Humidity from -5 up to just below HUM_POURCENT_MIN is raised to
                    ' HUM_POURCENT_MIN and logged. Lower values are left for the extreme
                    ' correction.
                    valeurInvalide = mTabDonnéesMétéoBrutes(indice).humiditéRelative
                    valeurCorrigée = HUM_POURCENT_MIN
                    mTabDonnéesMétéoBrutes(indice).humiditéRelative = valeurCorrigée
                    nomDonnée = MSG_HUM_REL(gintLangue)
                    nomMois = LaDateJourMoisAnnéeAuLong(mTabDonnéesMétéoBrutes(indice).dateHeure)
                    heure = mTabDonnéesMétéoBrutes(indice).dateHeure.Hour
                    msg = Combine(gstrDossierAnnée, mTabStationsPourMÀJDonnéesMétéo(mNoStation).nomFichMétéoDownloadé) & Space(2) & _
                        nomMois & ", " & heure & "h00" & vbCrLf & _
                        nomDonnée & " = " & valeurInvalide & vbCrLf & _
                        MÀJ_Msg22(gintLangue) & vbCrLf & _
                        Combine(gstrDossierAnnée, mTabStationsPourMÀJDonnéesMétéo(mNoStation).nomFichMétéoCipra) & Space(2) & _
                        nomMois & ", " & heure & "h00" & vbCrLf & _
                        MÀJ_Msg21(gintLangue) & vbCrLf & _
                        ResolveResString(MÀJ_Msg24(gintLangue), "|1", CStr(HUM_POURCENT_MIN)) & vbCrLf & _
                        MÀJ_Msg23(gintLangue) & " = " & valeurCorrigée
                    ÉcrireTexteDansFichierLog(msg)
                    ÉcrireSéparateurMsgDansFichierLog()

                ElseIf mTabDonnéesMétéoBrutes(indice).humiditéRelative > HUM_POURCENT_MAX Then
                    ' Humidity above HUM_POURCENT_MAX: up to 103 it is clamped silently, above 103
                    ' and up to 110 it is clamped with a log entry, and above 110 it is left
                    ' unchanged for the extreme correction to handle.
                    If mTabDonnéesMétéoBrutes(indice).humiditéRelative <= 103 Then
                        'Variation raisonnable; valeur présumée 100 sans message
                        valeurCorrigée = HUM_POURCENT_MAX
                        mTabDonnéesMétéoBrutes(indice).humiditéRelative = valeurCorrigée
                    ElseIf mTabDonnéesMétéoBrutes(indice).humiditéRelative <= 110 Then
                        'Valeur présumée 100 avec message
                        valeurInvalide = mTabDonnéesMétéoBrutes(indice).humiditéRelative
                        valeurCorrigée = HUM_POURCENT_MAX
                        mTabDonnéesMétéoBrutes(indice).humiditéRelative = valeurCorrigée
                        nomDonnée = MSG_HUM_REL(gintLangue)
                        nomMois = LaDateJourMoisAnnéeAuLong(mTabDonnéesMétéoBrutes(indice).dateHeure)
                        heure = mTabDonnéesMétéoBrutes(indice).dateHeure.Hour
                        msg = Combine(gstrDossierAnnée, mTabStationsPourMÀJDonnéesMétéo(mNoStation).nomFichMétéoDownloadé) & Space(2) & _
                            nomMois & ", " & heure & "h00" & vbCrLf & _
                            nomDonnée & " = " & valeurInvalide & vbCrLf & _
                            MÀJ_Msg22(gintLangue) & vbCrLf & _
                            Combine(gstrDossierAnnée, mTabStationsPourMÀJDonnéesMétéo(mNoStation).nomFichMétéoCipra) & Space(2) & _
                            nomMois & ", " & heure & "h00" & vbCrLf & _
                            MÀJ_Msg21(gintLangue) & vbCrLf & _
                            MÀJ_Msg25(gintLangue) & vbCrLf & _
                            MÀJ_Msg23(gintLangue) & " = " & valeurCorrigée
                        ÉcrireTexteDansFichierLog(msg)
                        ÉcrireSéparateurMsgDansFichierLog()
                    End If
                End If

                'Radiation solaire
                If mTabDonnéesMétéoBrutes(indice).radiationSolaire < SOLEIL_KJM2POUR1HEURE_MIN And _
                    mTabDonnéesMétéoBrutes(indice).radiationSolaire >= -10 Then
                    ' Solar radiation from -10 up to just below SOLEIL_KJM2POUR1HEURE_MIN is
                    ' raised to that minimum and logged. Lower readings are not touched here.
                    valeurInvalide = mTabDonnéesMétéoBrutes(indice).radiationSolaire
                    valeurCorrigée = SOLEIL_KJM2POUR1HEURE_MIN
                    mTabDonnéesMétéoBrutes(indice).radiationSolaire = valeurCorrigée
                    nomDonnée = MSG_RAD_SOLAIRE(gintLangue)
                    nomMois = LaDateJourMoisAnnéeAuLong(mTabDonnéesMétéoBrutes(indice).dateHeure)
                    heure = mTabDonnéesMétéoBrutes(indice).dateHeure.Hour
                    msg = Combine(gstrDossierAnnée, mTabStationsPourMÀJDonnéesMétéo(mNoStation).nomFichMétéoDownloadé) & Space(2) & _
                        nomMois & ", " & heure & "h00" & vbCrLf & _
                        nomDonnée & " = " & valeurInvalide & vbCrLf & _
                        MÀJ_Msg22(gintLangue) & vbCrLf & _
                        Combine(gstrDossierAnnée, mTabStationsPourMÀJDonnéesMétéo(mNoStation).nomFichMétéoCipra) & Space(2) & _
                        nomMois & ", " & heure & "h00" & vbCrLf & _
                        MÀJ_Msg21(gintLangue) & vbCrLf & _
                        MÀJ_Msg26(gintLangue) & vbCrLf & _
                        MÀJ_Msg23(gintLangue) & " = " & valeurCorrigée
                    ÉcrireTexteDansFichierLog(msg)
                    ÉcrireSéparateurMsgDansFichierLog()
                End If

            End If
        Next indice
    End Sub

    '-------------------------------------------------------------------
    'PROCÉDURE : DéterminerEtAfficherErreur
    'BUT       : Déterminer la cause de l'arrêt de la lecture du fichier
    '               fichMétéoBrut et inscrire le message approprié
    'ARGUMENTS : indiceDernièreBonneLigne : Indice dans mIndexFichMétéoBrut
    '               de la dernière ligne valide lue
    '-------------------------------------------------------------------
    Private Sub DéterminerEtAfficherErreur(ByVal indiceDernièreBonneLigne As Integer)
        ' Explains why RemplirTableau stopped, given the index entry of the last accepted line. It
        ' re-reads that line and the line right after it, then tests the second line for comma
        ' count, field count, day, hour and time step, in that order, logging the first failure.
        ' The line cited is the one right after the last accepted line, which can come before the
        ' line where reading actually ended.
        Dim noAnnée, noJour, noHre, hre As Integer
        Dim noAnnéePréc, noJourPréc, noHrePréc, hrePréc As Integer
        Dim écartHeures As Long
        Dim ligneDernièreBonne As String
        Dim ligneErreur As String
        Dim msg As String = Nothing
        Dim donnéeAnnée As String = Nothing
        Dim donnéeJour As String = Nothing
        Dim donnéeHeure As String = Nothing

        '-------------------------------------------------------------------
        'Relire la dernière bonne ligne et la ligne fautive
        '-------------------------------------------------------------------
        Seek(mNoFichMétéoBrut, mIndexFichMétéoBrut(indiceDernièreBonneLigne).position)
        ' Seeking to the stored position re-reads the last accepted line, and the next LineInput
        ' returns the line physically after it.
        ligneDernièreBonne = LineInput(mNoFichMétéoBrut)
        ligneErreur = LineInput(mNoFichMétéoBrut)

        '-------------------------------------------------------------------
        'Vérifier la ligne en erreur
        '-------------------------------------------------------------------
        If NbVirgulesDsLigne(ligneErreur) <> 22 Then
            ' Wrong number of commas, so the line does not have 23 fields.
            msg = Combine(gstrDossierAnnée, mTabStationsPourMÀJDonnéesMétéo(mNoStation).nomFichMétéoDownloadé) & vbCrLf & _
                ResolveResString(MÀJ_LIGNE_NO(gintLangue), "|1", _
                CStr(mIndexFichMétéoBrut(indiceDernièreBonneLigne + 1).noLigne)) & _
                ligneErreur & vbCrLf & _
                MÀJ_Msg11(gintLangue) & vbCrLf & _
                MÀJ_Msg4(gintLangue) & vbCrLf & _
                MÀJ_Msg28(gintLangue)
        ElseIf NbDonnéesValidesDsLigne(ligneErreur) <> NB_NORMAL_DE_DONNÉES_DS_UNE_LIGNE Then
            ' The comma count is right, but at least one field is not a number of the expected
            ' type.
            msg = Combine(gstrDossierAnnée, mTabStationsPourMÀJDonnéesMétéo(mNoStation).nomFichMétéoDownloadé) & vbCrLf & _
                ResolveResString(MÀJ_LIGNE_NO(gintLangue), "|1", _
                CStr(mIndexFichMétéoBrut(indiceDernièreBonneLigne + 1).noLigne)) & _
                ligneErreur & vbCrLf & _
                MÀJ_Msg9(gintLangue) & vbCrLf & _
                MÀJ_Msg4(gintLangue) & vbCrLf & _
                MÀJ_Msg28(gintLangue)
        Else
            ' The field count passed, so the first three fields are non-negative Shorts and the
            ' CInt conversions below cannot fail.
            ExtraitValeurDeLigne(ligneErreur, 1, donnéeAnnée)
            ExtraitValeurDeLigne(ligneErreur, 2, donnéeJour)
            ExtraitValeurDeLigne(ligneErreur, 3, donnéeHeure)
            noAnnée = CInt(donnéeAnnée)
            noJour = CInt(donnéeJour)
            noHre = CInt(donnéeHeure)

            ' Day and hour are range-checked before any date is built from them.
            If JourValide(noJour) = False Then
                msg = Combine(gstrDossierAnnée, mTabStationsPourMÀJDonnéesMétéo(mNoStation).nomFichMétéoDownloadé) & vbCrLf & _
                    ResolveResString(MÀJ_LIGNE_NO(gintLangue), "|1", _
                    CStr(mIndexFichMétéoBrut(indiceDernièreBonneLigne + 1).noLigne)) & _
                    ligneErreur & vbCrLf & _
                    MÀJ_Msg7(gintLangue) & vbCrLf & _
                    MÀJ_Msg4(gintLangue) & vbCrLf & _
                    MÀJ_Msg28(gintLangue)
            ElseIf HeureValide(noHre) = False Then
                msg = Combine(gstrDossierAnnée, mTabStationsPourMÀJDonnéesMétéo(mNoStation).nomFichMétéoDownloadé) & vbCrLf & _
                    ResolveResString(MÀJ_LIGNE_NO(gintLangue), "|1", _
                    CStr(mIndexFichMétéoBrut(indiceDernièreBonneLigne + 1).noLigne)) & _
                    ligneErreur & vbCrLf & _
                    MÀJ_Msg8(gintLangue) & vbCrLf & _
                    MÀJ_Msg4(gintLangue) & vbCrLf & _
                    MÀJ_Msg28(gintLangue)
            Else
                'Comparer la date et l'heure de la ligne fautive avec celles de
                'la dernière bonne ligne
                ExtraitValeurDeLigne(ligneDernièreBonne, 1, donnéeAnnée)
                ExtraitValeurDeLigne(ligneDernièreBonne, 2, donnéeJour)
                ExtraitValeurDeLigne(ligneDernièreBonne, 3, donnéeHeure)
                noAnnéePréc = CInt(donnéeAnnée)
                noJourPréc = CInt(donnéeJour)
                noHrePréc = CInt(donnéeHeure)

                ' Both hours are converted to 0-23, each date is rebuilt as 1 January plus day
                ' minus one, and DateDiff counts the hours between the two dates.
                hrePréc = noHrePréc
                hre = noHre
                ConvertirHreFormatFichMétéoBrutACipra(hrePréc)
                ConvertirHreFormatFichMétéoBrutACipra(hre)

                écartHeures = DateDiff("h", New Date(noAnnéePréc, 1, 1, hrePréc, 0, 0).AddDays(noJourPréc - 1), _
                    New Date(noAnnée, 1, 1, hre, 0, 0).AddDays(noJour - 1))

                ' Uses the same step computation as RemplirTableau, so these cases mirror its
                ' accept, skip and stop decisions.
                Select Case écartHeures
                    ' RemplirTableau accepts a step of one to four hours, so no specific cause is
                    ' known and the general message below is used.
                    Case 1, 2, 3, 4
                    ' A step of zero means the line repeats the previous line's date and hour.
                    Case 0
                        msg = Combine(gstrDossierAnnée, mTabStationsPourMÀJDonnéesMétéo(mNoStation).nomFichMétéoDownloadé) & vbCrLf & _
                            ResolveResString(MÀJ_LIGNE_NO(gintLangue), "|1", _
                            CStr(mIndexFichMétéoBrut(indiceDernièreBonneLigne).noLigne)) & _
                            ligneDernièreBonne & vbCrLf & _
                            ResolveResString(MÀJ_LIGNE_NO(gintLangue), "|1", _
                            CStr(mIndexFichMétéoBrut(indiceDernièreBonneLigne + 1).noLigne)) & _
                            ligneErreur & vbCrLf & _
                            ResolveResString(MÀJ_Msg10(gintLangue), "|1", _
                            CStr(mIndexFichMétéoBrut(indiceDernièreBonneLigne + 1).noLigne), _
                            "|2", CStr(mIndexFichMétéoBrut(indiceDernièreBonneLigne).noLigne)) & vbCrLf & _
                            MÀJ_Msg4(gintLangue) & vbCrLf & _
                            MÀJ_Msg28(gintLangue)
                    ' A step below zero (time going backward) or above four hours gets the same
                    ' two-line message as a repeated hour.
                    Case Else
                        msg = Combine(gstrDossierAnnée, mTabStationsPourMÀJDonnéesMétéo(mNoStation).nomFichMétéoDownloadé) & vbCrLf & _
                            ResolveResString(MÀJ_LIGNE_NO(gintLangue), "|1", _
                            CStr(mIndexFichMétéoBrut(indiceDernièreBonneLigne).noLigne)) & _
                            ligneDernièreBonne & vbCrLf & _
                            ResolveResString(MÀJ_LIGNE_NO(gintLangue), "|1", _
                            CStr(mIndexFichMétéoBrut(indiceDernièreBonneLigne + 1).noLigne)) & _
                            ligneErreur & vbCrLf & _
                            ResolveResString(MÀJ_Msg10(gintLangue), "|1", _
                            CStr(mIndexFichMétéoBrut(indiceDernièreBonneLigne + 1).noLigne), _
                            "|2", CStr(mIndexFichMétéoBrut(indiceDernièreBonneLigne).noLigne)) & vbCrLf & _
                            MÀJ_Msg4(gintLangue) & vbCrLf & _
                            MÀJ_Msg28(gintLangue)
                End Select
            End If
        End If

        'Si aucun message n'a été composé, utiliser le message général
        If msg = "" Then
            ' msg starts as Nothing, which VB string comparison treats as equal to an empty
            ' string. This test therefore catches every path that composed no message.
            msg = Combine(gstrDossierAnnée, mTabStationsPourMÀJDonnéesMétéo(mNoStation).nomFichMétéoDownloadé) & vbCrLf & _
                ResolveResString(MÀJ_LIGNE_NO(gintLangue), "|1", _
                CStr(mIndexFichMétéoBrut(indiceDernièreBonneLigne).noLigne)) & _
                ligneDernièreBonne & vbCrLf & _
                ResolveResString(MÀJ_LIGNE_NO(gintLangue), "|1", _
                CStr(mIndexFichMétéoBrut(indiceDernièreBonneLigne + 1).noLigne)) & _
                ligneErreur & vbCrLf & _
                MÀJ_Msg14(gintLangue) & vbCrLf & _
                MÀJ_Msg4(gintLangue) & vbCrLf & _
                MÀJ_Msg28(gintLangue)
        End If

        '-------------------------------------------------------------------
        'Inscrire le message
        '-------------------------------------------------------------------
        ÉcrireTexteDansFichierLog(msg)
        ÉcrireSéparateurMsgDansFichierLog()

    End Sub

    '-------------------------------------------------------------------
    'PROCÉDURE : EstValeurShort
    'BUT       : Retourne True ou False selon que la donnée spécifiée peut
    '               être affectée à une variable de type Short
    'ARGUMENTS : strValeur : Valeur à tester
    '-------------------------------------------------------------------
    Private Function EstValeurShort(ByVal strValeur As String) As Boolean
        ' Accepts an optional leading + or -, then one or more decimal digits and nothing else,
        ' and finally requires a value that CShort can hold. For example, -12 passes, 40000 fails
        ' on overflow, and both 1.5 and an empty string fail the character check.
        Dim i, nbChiffres As Integer
        Dim sValeur As Short
        Dim autreCaractère As Boolean

        i = 1
        nbChiffres = 0
        autreCaractère = False

        ' Only the first character may be a sign. A sign on its own leaves no digits and fails.
        If Mid(strValeur, i, 1) = "+" Or Mid(strValeur, i, 1) = "-" Then
            i = i + 1
        End If

        For i = i To Len(strValeur)
            If Mid(strValeur, i, 1) >= "0" And Mid(strValeur, i, 1) <= "9" Then
                nbChiffres = nbChiffres + 1
            Else
                autreCaractère = True
                Exit For
            End If
        Next i

        If nbChiffres = 0 Or autreCaractère = True Then
            EstValeurShort = False
            Exit Function
        End If

        ' The conversion serves as the range check: an overflow jumps to the handler, which
        ' returns False.
        On Error GoTo ErreurValeurShort

        sValeur = CShort(strValeur)

        On Error GoTo 0

        EstValeurShort = True
        Exit Function

ErreurValeurShort:
        On Error GoTo 0
        EstValeurShort = False
        Exit Function

    End Function

    '-------------------------------------------------------------------
    'PROCÉDURE : EstValeurShortPositif
    'BUT       : Retourne True ou False selon que la donnée spécifiée peut
    '               être affectée à une variable de type Short et
    '               qu'elle est positive
    'ARGUMENTS : strValeur : Valeur à tester
    '-------------------------------------------------------------------
    Private Function EstValeurShortPositif(ByVal strValeur As String) As Boolean
        ' Same filter as EstValeurShort, except that only a leading + is skipped. A leading - is
        ' caught as a non-digit in the loop, so -5 fails before any conversion.
        Dim i, nbChiffres As Integer
        Dim sValeur As Short
        Dim autreCaractère As Boolean

        i = 1
        nbChiffres = 0
        autreCaractère = False

        If Mid(strValeur, i, 1) = "+" Then
            i = i + 1
        End If

        For i = i To Len(strValeur)
            If Mid(strValeur, i, 1) >= "0" And Mid(strValeur, i, 1) <= "9" Then
                nbChiffres = nbChiffres + 1
            Else
                autreCaractère = True
                Exit For
            End If
        Next i

        If nbChiffres = 0 Or autreCaractère = True Then
            EstValeurShortPositif = False
            Exit Function
        End If

        On Error GoTo ErreurValeurShort

        sValeur = CShort(strValeur)

        On Error GoTo 0

        ' The converted value must also be zero or more.
        If sValeur >= 0 Then
            EstValeurShortPositif = True
        Else
            EstValeurShortPositif = False
        End If
        Exit Function

ErreurValeurShort:
        On Error GoTo 0
        EstValeurShortPositif = False
        Exit Function
    End Function

    '-------------------------------------------------------------------
    'PROCÉDURE : EstValeurSingle
    'BUT       : Retourne True ou False selon que la donnée spécifiée peut
    '               être affectée à une variable de type Single
    'ARGUMENTS : strValeur : Valeur à tester
    '-------------------------------------------------------------------
    Private Function EstValeurSingle(ByVal strValeur As String) As Boolean
        ' Accepts an optional sign, then digits with at most one decimal point and at least one
        ' digit. For example, 3.25, -0.5 and .5 pass, while 1e5, 3,2, 1.2.3 and a lone point fail.
        Dim i, nbChiffres, nbDéc As Integer
        Dim sValeur As Single
        Dim autreCaractère As Boolean

        i = 1
        nbChiffres = 0
        autreCaractère = False
        nbDéc = 0

        If Mid(strValeur, i, 1) = "+" Or Mid(strValeur, i, 1) = "-" Then
            i = i + 1
        End If

        For i = i To Len(strValeur)
            If Mid(strValeur, i, 1) >= "0" And Mid(strValeur, i, 1) <= "9" Then
                nbChiffres = nbChiffres + 1
            ElseIf Mid(strValeur, i, 1) = "." Then
                nbDéc = nbDéc + 1
            Else
                autreCaractère = True
                Exit For
            End If
        Next i

        If nbChiffres = 0 Or autreCaractère = True Or nbDéc > 1 Then
            EstValeurSingle = False
            Exit Function
        End If

        On Error GoTo ErreurValeurSingle

        ' Val always parses with a point as the decimal separator, whatever the regional settings,
        ' matching how RemplirUneLigneDsTableau later reads the same text.
        sValeur = CSng(Val(strValeur))

        On Error GoTo 0

        EstValeurSingle = True
        Exit Function

ErreurValeurSingle:
        On Error GoTo 0
        EstValeurSingle = False
        Exit Function
    End Function

    '-------------------------------------------------------------------
    'PROCÉDURE : EstValideDébutPluieHeureMinute
    'BUT       : Retourne True ou False selon que la valeur passée en argument
    '               peut ou non faire partie d'un enregistrement valide
    'ARGUMENTS : valeur : Valeur à tester
    '            heureCourante : heure de l'enregistrement
    '-------------------------------------------------------------------
    Private Function EstValideDébutPluieHeureMinute(ByVal valeur As Integer, ByVal heureCourante As Integer) As Boolean
        ' A rain start is valid when it lies in the hour ending at the record's hour, in HHMM
        ' form. For hour 14 the valid range is 1301 to 1359, plus exactly 1400.
        Dim valeurMin, valeurMax As Integer
        heureCourante = heureCourante * 100
        ' Hour 0 is treated as 2400 to compute the range 2301 to 2359, then reset to 0, so that 0
        ' itself is the exact-hour value and 2400 is not accepted.
        If heureCourante = 0 Then
            heureCourante = 2400
            valeurMin = heureCourante - 99
            valeurMax = heureCourante - 41
            heureCourante = 0
        Else
            valeurMin = heureCourante - 99
            valeurMax = heureCourante - 41
        End If
        If (valeur >= valeurMin And valeur <= valeurMax) Or valeur = heureCourante Then
            EstValideDébutPluieHeureMinute = True
        Else
            EstValideDébutPluieHeureMinute = False
        End If
    End Function

    '-------------------------------------------------------------------
    'PROCÉDURE : EstValideDirectionVent
    'BUT       : Retourne True ou False selon que la valeur passée en argument
    '               peut ou non faire partie d'un enregistrement valide
    'ARGUMENTS : valeur : Valeur à tester
    '-------------------------------------------------------------------
    Private Function EstValideDirectionVent(ByVal valeur As Single) As Boolean
        ' Inclusive range test against DIRECTION_VENT_DEGRÉS_MIN and DIRECTION_VENT_DEGRÉS_MAX.
        ' The sensor-absent code is not accepted here; callers test for it separately.
        If valeur >= DIRECTION_VENT_DEGRÉS_MIN And valeur <= DIRECTION_VENT_DEGRÉS_MAX Then
            EstValideDirectionVent = True
        Else
            EstValideDirectionVent = False
        End If
    End Function

    '-------------------------------------------------------------------
    'PROCÉDURE : EstValideHumiditéRelative
    'BUT       : Retourne True ou False selon que la valeur passée en argument
    '               peut ou non faire partie d'un enregistrement valide
    'ARGUMENTS : valeur : Valeur à tester
    '-------------------------------------------------------------------
    Private Function EstValideHumiditéRelative(ByVal valeur As Single) As Boolean
        ' Inclusive test on the humidity limits. CorrigerDonnéesLégerHorsLimite and
        ' VérifierValeursPrévMétéo work with the same limits.
        If valeur >= HUM_POURCENT_MIN And valeur <= HUM_POURCENT_MAX Then
            EstValideHumiditéRelative = True
        Else
            EstValideHumiditéRelative = False
        End If
    End Function

    '-------------------------------------------------------------------
    'PROCÉDURE : EstValideMouillureFeuillageIndiceRelatif
    'BUT       : Retourne True ou False selon que la valeur passée en argument
    '               peut ou non faire partie d'un enregistrement valide
    'ARGUMENTS : valeur : Valeur à tester
    '-------------------------------------------------------------------
    Private Function EstValideMouillureFeuillageIndiceRelatif(ByVal valeur As Single) As Boolean
        ' Inclusive range test; callers handle the sensor-absent code separately.
        If valeur >= MOUILLURE_FEUILLAGE_INDICE_RELATIF_MIN And valeur <= MOUILLURE_FEUILLAGE_INDICE_RELATIF_MAX Then
            EstValideMouillureFeuillageIndiceRelatif = True
        Else
            EstValideMouillureFeuillageIndiceRelatif = False
        End If
    End Function

    '-------------------------------------------------------------------
    'PROCÉDURE : EstValideMouillureFeuillageNbMinutes
    'BUT       : Retourne True ou False selon que la valeur passée en argument
    '             peut ou non faire partie d'un enregistrement valide
    'ARGUMENTS : valeur : Valeur à tester
    '-------------------------------------------------------------------
    Private Function EstValideMouillureFeuillageNbMinutes(ByVal valeur As Single) As Boolean
        ' Takes a Single although the stored field is an Integer; the Integer is widened when the
        ' function is called.
        If valeur >= MOUILLURE_FEUILLAGE_NB_MIN_AU_DESSUS_SEUIL_MIN And valeur <= MOUILLURE_FEUILLAGE_NB_MIN_AU_DESSUS_SEUIL_MAX Then
            EstValideMouillureFeuillageNbMinutes = True
        Else
            EstValideMouillureFeuillageNbMinutes = False
        End If
    End Function

    '-------------------------------------------------------------------
    'PROCÉDURE : EstValideOpacité
    'BUT       : Retourne True ou False selon que la valeur passée en argument
    '               peut ou non faire partie d'un enregistrement valide
    'ARGUMENTS : valeur : Valeur à tester
    '-------------------------------------------------------------------
    Private Function EstValideOpacité(ByVal valeur As Single) As Boolean
        ' Used only for forecasts, by VérifierValeursPrévMétéo. OPACITÉ_MAX is also the value that
        ' TransférerTableauPrévMétéoDsFichCipra maps to zero possible coverage.
        If valeur >= OPACITÉ_MIN And valeur <= OPACITÉ_MAX Then
            EstValideOpacité = True
        Else
            EstValideOpacité = False
        End If
    End Function

    '-------------------------------------------------------------------
    'PROCÉDURE : EstValidePrécipitations
    'BUT       : Retourne True ou False selon que la valeur passée en argument
    '               peut ou non faire partie d'un enregistrement valide
    'ARGUMENTS : valeur : Valeur à tester
    '-------------------------------------------------------------------
    Private Function EstValidePrécipitations(ByVal valeur As Single) As Boolean
        ' Shared by observations and forecasts; an inclusive test against QTÉ_PRÉC_MM_MIN and
        ' QTÉ_PRÉC_MM_MAX.
        If valeur >= QTÉ_PRÉC_MM_MIN And valeur <= QTÉ_PRÉC_MM_MAX Then
            EstValidePrécipitations = True
        Else
            EstValidePrécipitations = False
        End If
    End Function

    '-------------------------------------------------------------------
    'PROCÉDURE : EstValidePressionAtmosphérique
    'BUT       : Retourne True ou False selon que la valeur passée en argument
    '               peut ou non faire partie d'un enregistrement valide
    'ARGUMENTS : valeur : Valeur à tester
    '-------------------------------------------------------------------
    Private Function EstValidePressionAtmosphérique(ByVal valeur As Single) As Boolean
        ' Inclusive range test on the pressure limits; callers handle the sensor-absent code
        ' separately.
        If valeur >= PRESSION_ATMOS_KPA_MIN And valeur <= PRESSION_ATMOS_KPA_MAX Then
            EstValidePressionAtmosphérique = True
        Else
            EstValidePressionAtmosphérique = False
        End If

    End Function

    '------------------------------------------------------------------------------
    'PROCÉDURE : EstValideProbPrécipitations
    'BUT       : Retourne True ou False selon que la valeur passée en argument
    '               peut ou non faire partie d'un enregistrement valide
    'ARGUMENTS : valeur : Valeur à tester
    '------------------------------------------------------------------------------
    Private Function EstValideProbPrécipitations(ByVal valeur As Single) As Boolean
        ' Forecast-only check of the precipitation probability against its limits.
        If valeur >= PROB_PRÉC_POURCENT_MIN And valeur <= PROB_PRÉC_POURCENT_MAX Then
            EstValideProbPrécipitations = True
        Else
            EstValideProbPrécipitations = False
        End If
    End Function

    '-------------------------------------------------------------------
    'PROCÉDURE : EstValideRadiationSolaire
    'BUT       : Retourne True ou False selon que la valeur passée en argument
    '               peut ou non faire partie d'un enregistrement valide
    'ARGUMENTS : valeur : Valeur à tester
    '-------------------------------------------------------------------
    Private Function EstValideRadiationSolaire(ByVal valeur As Single) As Boolean
        ' Inclusive range test. CorrigerDonnéesLégerHorsLimite has already clamped readings
        ' slightly below the minimum by the time this test is used to find extreme values.
        If valeur >= SOLEIL_KJM2POUR1HEURE_MIN And valeur <= SOLEIL_KJM2POUR1HEURE_MAX Then
            EstValideRadiationSolaire = True
        Else
            EstValideRadiationSolaire = False
        End If
    End Function

    '-------------------------------------------------------------------
    'PROCÉDURE : EstValideTempératureAir
    'BUT       : Retourne True ou False selon que la valeur passée en argument
    '               peut ou non faire partie d'un enregistrement valide
    'ARGUMENTS : valeur : Valeur à tester
    '-------------------------------------------------------------------
    Private Function EstValideTempératureAir(ByVal valeur As Single) As Boolean
        ' Used for the three air temperatures, the air temperature at 5 cm and the forecast mean
        ' temperature.
        If valeur >= TEMP_AIR_CELSIUS_MIN And valeur <= TEMP_AIR_CELSIUS_MAX Then
            EstValideTempératureAir = True
        Else
            EstValideTempératureAir = False
        End If
    End Function

    '-------------------------------------------------------------------
    'PROCÉDURE : EstValideTempératureSol
    'BUT       : Retourne True ou False selon que la valeur passée en argument
    '               peut ou non faire partie d'un enregistrement valide
    'ARGUMENTS : valeur : Valeur à tester
    '-------------------------------------------------------------------
    Private Function EstValideTempératureSol(ByVal valeur As Single) As Boolean
        ' Used for the soil temperatures at all four depths.
        If valeur >= TEMP_SOL_CELSIUS_MIN And valeur <= TEMP_SOL_CELSIUS_MAX Then
            EstValideTempératureSol = True
        Else
            EstValideTempératureSol = False
        End If
    End Function

    '-------------------------------------------------------------------
    'PROCÉDURE : EstValideVitesseVent
    'BUT       : Retourne True ou False selon que la valeur passée en argument
    '               peut ou non faire partie d'un enregistrement valide
    'ARGUMENTS : valeur : Valeur à tester
    '-------------------------------------------------------------------
    Private Function EstValideVitesseVent(ByVal valeur As Single) As Boolean
        ' Used for both observed and forecast wind speed.
        If valeur >= VITES_VENT_KMH_MIN And valeur <= VITES_VENT_KMH_MAX Then
            EstValideVitesseVent = True
        Else
            EstValideVitesseVent = False
        End If
    End Function

    '-------------------------------------------------------------------
    'PROCÉDURE : ExtraitValeurDeLigne
    'BUT       : Retourne True ou False selon que la valeur recherchée est
    '               trouvée ou non dans la ligne passée en argument
    'ARGUMENTS : ligne : Ligne dans laquelle rechercher la valeur
    '            noDonnéeÀRechercher : Numéro de la donnée recherchée
    '            donnée : Valeur retournée à la procédure appelante
    '-------------------------------------------------------------------
    Private Function ExtraitValeurDeLigne(ByVal ligne As String, ByVal noDonnéeÀRechercher As Integer, _
        ByRef donnée As String) As Boolean
        ' Returns field noDonnéeÀRechercher (counted from 1) of a comma-separated line by skipping
        ' n-1 commas. In 2024,45,1300,7, field 3 starts after the comma at position 8 and ends
        ' before the comma at position 13, giving a length of 4 and the text 1300. Field 1 needs
        ' no skipping and ends at the first comma.
        Dim i As Integer
        Dim posDéb, posFin, lgDonnéeÀRechercher As Integer

        posDéb = 0

        For i = 1 To noDonnéeÀRechercher - 1
            posDéb = InStr(posDéb + 1, ligne, ",")
            ' Fewer than n-1 commas means the field does not exist; in that case donnée is left
            ' unchanged.
            If posDéb = 0 Then
                ExtraitValeurDeLigne = False
                Exit Function
            End If
        Next i

        ' With no further comma the field runs to the end of the line. A field between two
        ' adjacent commas comes back as an empty string, with True.
        posFin = InStr(posDéb + 1, ligne, ",")

        'Si la donnée trouvée est la dernière de la ligne, prendre la
        'longueur de la ligne + 1
        If posFin = 0 Then posFin = Len(ligne) + 1

        lgDonnéeÀRechercher = posFin - posDéb - 1

        donnée = Mid(ligne, posDéb + 1, lgDonnéeÀRechercher)
        ExtraitValeurDeLigne = True
        Exit Function

    End Function

    '-------------------------------------------------------------------
    'PROCÉDURE : HeureValide
    'BUT       : Retourne True ou False selon que l'heure passée en argument
    '               (format fichMétéoBrut : 0, 100, ..., 2300) est valide ou non
    'ARGUMENTS : heure : Heure à vérifier
    '-------------------------------------------------------------------
    Private Function HeureValide(ByVal heure As Integer) As Boolean
        ' Accepts only raw-file hours 0, 100, ..., 2300: 1330 fails the multiple-of-100 test and
        ' 2400 fails the upper bound.
        If (heure Mod 100 = 0) And (heure / 100 >= 0) And (heure / 100 <= 23) Then
            HeureValide = True
        Else : HeureValide = False
        End If
    End Function

    '-------------------------------------------------------------------
    'PROCÉDURE : HeureValidePrévMétéo
    'BUT       : Retourne True ou False selon que l'heure passée en
    '               argument est valide ou non
    'ARGUMENTS : heure : Heure à vérifier
    '-------------------------------------------------------------------
    Private Function HeureValidePrévMétéo(ByVal heure As Integer) As Boolean
        ' Forecast files give plain hours from 0 to 23, not the multiples of 100 used in
        ' observation files.
        If heure >= 0 And heure <= 23 Then
            HeureValidePrévMétéo = True
        Else : HeureValidePrévMétéo = False
        End If

    End Function

    '-------------------------------------------------------------------
    'PROCÉDURE : InitTabStationsPourMÀJDonnéesMétéo
    'BUT       : Initialiser le tableau mTabStationsPourMÀJDonnéesMétéo avec
    '               les informations nécessaires à la mise à jour des données
    '               météo des stations sélectionnées pour l'année courante
    'VALEUR DE RETOUR :   True ou False si une erreur s'est produite dans la procédure
    '-------------------------------------------------------------------
    Private Function InitTabStationsPourMÀJDonnéesMétéo() As Boolean
        ' Builds mTabStationsPourMÀJDonnéesMétéo from the selected groups, then from the
        ' individually selected stations. Each group must exist; its stations that have file names
        ' for ANNÉE_COURANTE are then added. A station already in the list by name is skipped, so
        ' a station in two groups, or also selected alone, appears once. Returns True only if at
        ' least one station was added. A failed version check or database opening returns False
        ' with no message from this function.
        Dim dbCipra As Database = Nothing
        Dim nbGroupesSélectionnés, j As Integer
        Dim déjàDansTableau As Boolean
        Dim nCourant As Integer
        Dim msg As String
        Dim nCourant2, nbStationsSélectionnées, nCourant3 As Integer
        Dim nomCourant As String
        Dim nomCourant2 As String
        Dim nomCourant3 As String
        Dim rst1 As Recordset = Nothing

        Erase mTabStationsPourMÀJDonnéesMétéo
        ' nCourant3 is the next free index. The array grows one entry at a time with ReDim
        ' Preserve, so it stays 0-based and dense.
        nCourant3 = 0

        '-------------------------------------------------------------------
        'Ouvrir la bd cipra
        '-------------------------------------------------------------------
        If VérifierVersionBdCipra() = False Then Exit Function
        If OuvrirBdCipra(dbCipra) = False Then Exit Function

        '-------------------------------------------------------------------
        'Vérifier le nombre de groupes et de stations météo sélectionnés
        '-------------------------------------------------------------------
        If gstrNomsGroupesStationsMétéoSélectionnés Is Nothing Then
            ' A selection array that is Nothing counts as zero entries.
            nbGroupesSélectionnés = 0
        Else : nbGroupesSélectionnés = gstrNomsGroupesStationsMétéoSélectionnés.GetLength(0)
        End If

        If gstrNomsStationsMétéoSélectionnées Is Nothing Then
            nbStationsSélectionnées = 0
        Else : nbStationsSélectionnées = gstrNomsStationsMétéoSélectionnées.GetLength(0)
        End If


        '------------------------------------------------------------------------------
        'Traiter les groupes sélectionnés
        '------------------------------------------------------------------------------
        If nbGroupesSélectionnés > 0 Then
            For j = LBound(gstrNomsGroupesStationsMétéoSélectionnés) To UBound(gstrNomsGroupesStationsMétéoSélectionnés)
                nomCourant = gstrNomsGroupesStationsMétéoSélectionnés(j)
                'Vérifier si la base de données possède le groupe
                On Error GoTo InitTabStationsPourMÀJDonnéesMétéoErr
                ' The group name goes through DoublerLesApostrophes before being placed between
                ' single quotes in the SQL text. Errors are trapped only around each OpenRecordset
                ' call.
                rst1 = dbCipra.OpenRecordset("SELECT NomGroupe FROM Groupe WHERE " & _
                    "NomGroupe = '" & DoublerLesApostrophes(nomCourant) & "'", RecordsetTypeEnum.dbOpenSnapshot)
                On Error GoTo 0
                With rst1
                    ' BOF and EOF both true means the query returned no rows. The group is
                    ' unknown, which is logged, and the group is skipped.
                    If .BOF And .EOF Then
                        msg = ResolveResString(MÀJ_Msg30(gintLangue), "|1", nomCourant)
                        ÉcrireTexteDansFichierLog(msg)
                        ÉcrireSéparateurMsgDansFichierLog()
                    Else
                        rst1.Close()
                        On Error GoTo InitTabStationsPourMÀJDonnéesMétéoErr
                        ' Joins the group, membership, station and file-name tables. The Année
                        ' condition keeps only file names registered for the current year, so a
                        ' group with no such rows is logged and adds nothing.
                        rst1 = dbCipra.OpenRecordset("SELECT NomStation, Latitude, Longitude, Altitude, FuseauHoraire, NomFichDonnéesMétéoBrutes, NomFichDonnéesMétéoCipra, " & _
                            "NomFichPrévMétéoBrutes, NomFichPrévMétéoCipra FROM Groupe, StationParGroupe, StationMétéo, NomsFichiersDonnéesMétéo WHERE " & _
                            "Groupe.NoGroupe = StationParGroupe.NoGroupe AND StationParGroupe.NoStation = StationMétéo.NoStation AND " & _
                            "StationMétéo.NoStation = NomsFichiersDonnéesMétéo.NoStation AND " & _
                            "NomGroupe = '" & DoublerLesApostrophes(nomCourant) & "' AND Année = " & CStr(ANNÉE_COURANTE), RecordsetTypeEnum.dbOpenSnapshot)
                        On Error GoTo 0
                        With rst1
                            If .BOF And .EOF Then
                                msg = ResolveResString(MÀJ_Msg31(gintLangue), "|1", CStr(ANNÉE_COURANTE), _
                                    "|2", nomCourant)
                                ÉcrireTexteDansFichierLog(msg)
                                ÉcrireSéparateurMsgDansFichierLog()
                            Else
                                ' Each row is one station of the group, with its coordinates, time
                                ' zone and file names for the current year.
                                .MoveFirst()
                                Do While .EOF = False
                                    'S'assurer que la station n'est pas déjà dans le tableau
                                    nomCourant2 = CType(.Fields("NomStation").Value, String)
                                    ' Linear search by station name over the entries added so far.
                                    If mTabStationsPourMÀJDonnéesMétéo Is Nothing Then
                                        déjàDansTableau = False
                                    Else
                                        déjàDansTableau = False
                                        For nCourant = LBound(mTabStationsPourMÀJDonnéesMétéo) To UBound(mTabStationsPourMÀJDonnéesMétéo)
                                            If mTabStationsPourMÀJDonnéesMétéo(nCourant).nomStation = nomCourant2 Then
                                                déjàDansTableau = True
                                                Exit For
                                            End If
                                        Next nCourant
                                    End If
                                    If déjàDansTableau = False Then
                                        ReDim Preserve mTabStationsPourMÀJDonnéesMétéo(nCourant3)
                                        'Ajouter les attributs de la nouvelle station
                                        mTabStationsPourMÀJDonnéesMétéo(nCourant3).nomStation = CType(.Fields("NomStation").Value, String)
                                        mTabStationsPourMÀJDonnéesMétéo(nCourant3).latitude = CType(.Fields("Latitude").Value, Single)
                                        mTabStationsPourMÀJDonnéesMétéo(nCourant3).longitude = CType(.Fields("Longitude").Value, Single)
                                        mTabStationsPourMÀJDonnéesMétéo(nCourant3).altitude = CType(.Fields("Altitude").Value, Single)
                                        mTabStationsPourMÀJDonnéesMétéo(nCourant3).fuseauHoraire = CType(.Fields("FuseauHoraire").Value, Single)
                                        mTabStationsPourMÀJDonnéesMétéo(nCourant3).nomFichMétéoDownloadé = CType(.Fields("NomFichDonnéesMétéoBrutes").Value, String)
                                        mTabStationsPourMÀJDonnéesMétéo(nCourant3).nomFichMétéoCipra = CType(.Fields("NomFichDonnéesMétéoCipra").Value, String)
                                        mTabStationsPourMÀJDonnéesMétéo(nCourant3).nomFichPrévMétéoDownloadé = CType(.Fields("NomFichPrévMétéoBrutes").Value, String)
                                        mTabStationsPourMÀJDonnéesMétéo(nCourant3).nomFichPrévMétéoCipra = CType(.Fields("NomFichPrévMétéoCipra").Value, String)
                                        nCourant3 = nCourant3 + 1
                                    End If
                                    .MoveNext()
                                Loop
                            End If
                        End With
                    End If
                End With
                ' Exactly one recordset is open at this point: the group-check query if the group
                ' was missing, otherwise the station query. This call closes it.
                rst1.Close()
            Next j
        End If

        '------------------------------------------------------------------------------
        'Traiter les stations individuelles sélectionnées
        '------------------------------------------------------------------------------
        If nbStationsSélectionnées > 0 Then
            ' Individually selected stations are added after all groups, so the group stations
            ' come first in the array.
            For nCourant2 = LBound(gstrNomsStationsMétéoSélectionnées) To UBound(gstrNomsStationsMétéoSélectionnées)
                nomCourant3 = gstrNomsStationsMétéoSélectionnées(nCourant2)
                On Error GoTo InitTabStationsPourMÀJDonnéesMétéoErr
                ' Same columns as the group query, for one named station and the current year.
                rst1 = dbCipra.OpenRecordset("SELECT NomStation, Latitude, Longitude, Altitude, FuseauHoraire, NomFichDonnéesMétéoBrutes, NomFichDonnéesMétéoCipra, " & _
                    "NomFichPrévMétéoBrutes, NomFichPrévMétéoCipra FROM StationMétéo INNER JOIN NomsFichiersDonnéesMétéo ON StationMétéo.NoStation = " & _
                    "NomsFichiersDonnéesMétéo.NoStation WHERE NomStation = '" & DoublerLesApostrophes(nomCourant3) & _
                    "' AND Année = " & CStr(ANNÉE_COURANTE), RecordsetTypeEnum.dbOpenSnapshot)
                On Error GoTo 0
                With rst1
                    If .BOF And .EOF Then
                        msg = ResolveResString(MÀJ_Msg32(gintLangue), "|1", nomCourant3, _
                            "|2", CStr(ANNÉE_COURANTE))
                        ÉcrireTexteDansFichierLog(msg)
                        ÉcrireSéparateurMsgDansFichierLog()
                    Else
                        ' Only the first row is used for an individually selected station.
                        .MoveFirst()
                        If mTabStationsPourMÀJDonnéesMétéo Is Nothing Then
                            déjàDansTableau = False
                        Else
                            déjàDansTableau = False
                            For nCourant = LBound(mTabStationsPourMÀJDonnéesMétéo) To UBound(mTabStationsPourMÀJDonnéesMétéo)
                                If mTabStationsPourMÀJDonnéesMétéo(nCourant).nomStation = nomCourant3 Then
                                    déjàDansTableau = True
                                    Exit For
                                End If
                            Next nCourant
                        End If
                        If déjàDansTableau = False Then
                            ReDim Preserve mTabStationsPourMÀJDonnéesMétéo(nCourant3)
                            'Ajouter les attributs de la nouvelle station
                            mTabStationsPourMÀJDonnéesMétéo(nCourant3).nomStation = CType(.Fields("NomStation").Value, String)
                            mTabStationsPourMÀJDonnéesMétéo(nCourant3).latitude = CType(.Fields("Latitude").Value, Single)
                            mTabStationsPourMÀJDonnéesMétéo(nCourant3).longitude = CType(.Fields("Longitude").Value, Single)
                            mTabStationsPourMÀJDonnéesMétéo(nCourant3).altitude = CType(.Fields("Altitude").Value, Single)
                            mTabStationsPourMÀJDonnéesMétéo(nCourant3).fuseauHoraire = CType(.Fields("FuseauHoraire").Value, Single)
                            mTabStationsPourMÀJDonnéesMétéo(nCourant3).nomFichMétéoDownloadé = CType(.Fields("NomFichDonnéesMétéoBrutes").Value, String)
                            mTabStationsPourMÀJDonnéesMétéo(nCourant3).nomFichMétéoCipra = CType(.Fields("NomFichDonnéesMétéoCipra").Value, String)
                            mTabStationsPourMÀJDonnéesMétéo(nCourant3).nomFichPrévMétéoDownloadé = CType(.Fields("NomFichPrévMétéoBrutes").Value, String)
                            mTabStationsPourMÀJDonnéesMétéo(nCourant3).nomFichPrévMétéoCipra = CType(.Fields("NomFichPrévMétéoCipra").Value, String)
                            nCourant3 = nCourant3 + 1
                        End If
                    End If

                End With

                rst1.Close()
            Next nCourant2
        End If

        ' The database is closed before the result is evaluated; the error handler below closes it
        ' as well.
        FermerBdCipra(dbCipra)

        '-------------------------------------------------------------------
        'Vérifier s'il existe des stations à traiter; sinon, en informer
        'l'usager
        '-------------------------------------------------------------------
        If mTabStationsPourMÀJDonnéesMétéo Is Nothing Then
            nbStationsSélectionnées = 0
        Else : nbStationsSélectionnées = mTabStationsPourMÀJDonnéesMétéo.GetLength(0)
        End If
        ' The number of stations actually added decides the result, not the number selected.
        If nbStationsSélectionnées > 0 Then
            InitTabStationsPourMÀJDonnéesMétéo = True
            Exit Function
        Else
            msg = MÀJ_Msg33(gintLangue)
            ÉcrireTexteDansFichierLog(msg)
            ÉcrireSéparateurMsgDansFichierLog()
            InitTabStationsPourMÀJDonnéesMétéo = False
            Exit Function
        End If


' Reached only when an OpenRecordset call fails. Logs the error number and description, closes the
' database and returns False, abandoning any stations not yet processed.
InitTabStationsPourMÀJDonnéesMétéoErr:
        msg = MSG_ERREUR(gintLangue) & vbCrLf & _
            ResolveResString(MSG_ERREUR_NO(gintLangue), "|1", CStr(Err.Number)) & vbCrLf & _
            Err.Description
        ÉcrireTexteDansFichierLog(msg)
        ÉcrireSéparateurMsgDansFichierLog()
        InitTabStationsPourMÀJDonnéesMétéo = False
        FermerBdCipra(dbCipra)
        Exit Function

    End Function

    '-------------------------------------------------------------------
    'PROCÉDURE : InitTabStationsPourMÀJPrévMétéo
    'BUT       : Initialiser le tableau mTabStationsPourMÀJPrévMétéo avec
    '               les informations nécessaires à la mise à jour des
    '               prévisions météo des stations sélectionnées pour
    '               l'année courante
    'VALEUR DE RETOUR :   True ou False si une erreur s'est produite dans la procédure
    '-------------------------------------------------------------------
    Private Function InitTabStationsPourMÀJPrévMétéo() As Boolean
        ' Same structure as InitTabStationsPourMÀJDonnéesMétéo, but for forecasts, with two
        ' differences. Stations whose raw forecast file name is empty are ignored. Duplicates are
        ' detected by raw forecast file name rather than station name, so stations sharing one
        ' forecast file produce a single entry that keeps the time zone and Cipra file name of the
        ' first station found.
        Dim dbCipra As Database = Nothing
        Dim nbGroupesSélectionnés, j As Integer
        Dim déjàDansTableau As Boolean
        Dim nCourant As Integer
        Dim msg As String
        Dim nCourant2, nbStationsSélectionnées, nCourant3 As Integer
        Dim nomCourant, nomCourant2 As String
        Dim nomCourant3 As String
        Dim rst1 As Recordset = Nothing

        Erase mTabStationsPourMÀJPrévMétéo
        nCourant3 = 0

        '-------------------------------------------------------------------
        'Ouvrir la bd cipra
        '-------------------------------------------------------------------
        If VérifierVersionBdCipra() = False Then Exit Function
        If OuvrirBdCipra(dbCipra) = False Then Exit Function

        '-------------------------------------------------------------------
        'Vérifier le nombre de groupes et de stations sélectionnés
        '-------------------------------------------------------------------
        If gstrNomsGroupesStationsMétéoSélectionnés Is Nothing Then
            nbGroupesSélectionnés = 0
        Else : nbGroupesSélectionnés = gstrNomsGroupesStationsMétéoSélectionnés.GetLength(0)
        End If

        If gstrNomsStationsMétéoSélectionnées Is Nothing Then
            nbStationsSélectionnées = 0
        Else : nbStationsSélectionnées = gstrNomsStationsMétéoSélectionnées.GetLength(0)
        End If


        '-------------------------------------------------------------------
        'Traiter les groupes sélectionnés
        '-------------------------------------------------------------------
        If nbGroupesSélectionnés > 0 Then
            For j = LBound(gstrNomsGroupesStationsMétéoSélectionnés) To UBound(gstrNomsGroupesStationsMétéoSélectionnés)
                nomCourant2 = gstrNomsGroupesStationsMétéoSélectionnés(j)
                'Vérifier si la base de données possède le groupe
                On Error GoTo InitTabStationsPourMÀJPrévMétéoErr
                rst1 = dbCipra.OpenRecordset("SELECT NomGroupe FROM Groupe WHERE " & _
                    "NomGroupe = '" & DoublerLesApostrophes(nomCourant2) & "'", RecordsetTypeEnum.dbOpenSnapshot)
                On Error GoTo 0
                With rst1
                    If .BOF And .EOF Then
                        msg = ResolveResString(MÀJ_Msg30(gintLangue), "|1", nomCourant2)
                        ÉcrireTexteDansFichierLog(msg)
                        ÉcrireSéparateurMsgDansFichierLog()
                    Else
                        rst1.Close()
                        On Error GoTo InitTabStationsPourMÀJPrévMétéoErr
                        rst1 = dbCipra.OpenRecordset("SELECT NomStation, FuseauHoraire, NomFichPrévMétéoBrutes, NomFichPrévMétéoCipra FROM Groupe, StationParGroupe, StationMétéo, " & _
                            "NomsFichiersDonnéesMétéo WHERE Groupe.NoGroupe = StationParGroupe.NoGroupe AND StationParGroupe.NoStation = StationMétéo.NoStation AND " & _
                            "StationMétéo.NoStation = NomsFichiersDonnéesMétéo.NoStation AND NomGroupe = '" & DoublerLesApostrophes(nomCourant2) & _
                            "' AND Année = " & CStr(ANNÉE_COURANTE), RecordsetTypeEnum.dbOpenSnapshot)
                        On Error GoTo 0
                        With rst1
                            If .BOF And .EOF Then
                                msg = ResolveResString(MÀJ_Msg31(gintLangue), "|1", CStr(ANNÉE_COURANTE), _
                                    "|2", nomCourant2)
                                ÉcrireTexteDansFichierLog(msg)
                                ÉcrireSéparateurMsgDansFichierLog()
                            Else
                                .MoveFirst()
                                Do While .EOF = False
                                    nomCourant = CType(.Fields("NomFichPrévMétéoBrutes").Value, String)
                                    ' An empty raw forecast file name means the station has no
                                    ' forecast to update, so GoTo jumps straight to MoveNext.
                                    If nomCourant = "" Then GoTo ProchaineBoucle
                                    'S'assurer que le fichier n'est pas déjà dans le tableau
                                    If mTabStationsPourMÀJPrévMétéo Is Nothing Then
                                        déjàDansTableau = False
                                    Else
                                        déjàDansTableau = False
                                        ' Linear search by raw forecast file name over the entries
                                        ' added so far.
                                        For nCourant = LBound(mTabStationsPourMÀJPrévMétéo) To UBound(mTabStationsPourMÀJPrévMétéo)
                                            If mTabStationsPourMÀJPrévMétéo(nCourant).nomFichPrévMétéoDownloadé = nomCourant Then
                                                déjàDansTableau = True
                                                Exit For
                                            End If
                                        Next nCourant
                                    End If
                                    If déjàDansTableau = False Then
                                        ReDim Preserve mTabStationsPourMÀJPrévMétéo(nCourant3)
                                        'Ajouter les attributs de la nouvelle station
                                        mTabStationsPourMÀJPrévMétéo(nCourant3).fuseauHoraire = CType(.Fields("FuseauHoraire").Value, Single)
                                        mTabStationsPourMÀJPrévMétéo(nCourant3).nomFichPrévMétéoDownloadé = CType(.Fields("NomFichPrévMétéoBrutes").Value, String)
                                        mTabStationsPourMÀJPrévMétéo(nCourant3).nomFichPrévMétéoCipra = CType(.Fields("NomFichPrévMétéoCipra").Value, String)
                                        nCourant3 = nCourant3 + 1
                                    End If
ProchaineBoucle:
                                    .MoveNext()
                                Loop
                            End If
                        End With
                    End If
                End With

                rst1.Close()
            Next j
        End If

        '-------------------------------------------------------------------
        'Traiter les stations individuelles sélectionnées
        '-------------------------------------------------------------------
        If nbStationsSélectionnées > 0 Then
            For nCourant2 = LBound(gstrNomsStationsMétéoSélectionnées) To UBound(gstrNomsStationsMétéoSélectionnées)
                nomCourant3 = gstrNomsStationsMétéoSélectionnées(nCourant2)
                On Error GoTo InitTabStationsPourMÀJPrévMétéoErr
                rst1 = dbCipra.OpenRecordset("SELECT NomStation, FuseauHoraire, NomFichPrévMétéoBrutes, NomFichPrévMétéoCipra FROM StationMétéo INNER JOIN " & _
                    "NomsFichiersDonnéesMétéo ON StationMétéo.NoStation = NomsFichiersDonnéesMétéo.NoStation WHERE NomStation = '" & DoublerLesApostrophes(nomCourant3) & _
                    "' AND Année = " & CStr(ANNÉE_COURANTE), RecordsetTypeEnum.dbOpenSnapshot)
                On Error GoTo 0
                With rst1
                    If .BOF And .EOF Then
                        msg = ResolveResString(MÀJ_Msg32(gintLangue), "|1", nomCourant3, _
                            "|2", CStr(ANNÉE_COURANTE))
                        ÉcrireTexteDansFichierLog(msg)
                        ÉcrireSéparateurMsgDansFichierLog()
                    Else
                        .MoveFirst()
                        nomCourant = CType(.Fields("NomFichPrévMétéoBrutes").Value, String)
                        ' Jumps past the code that adds the entry, to the shared Close below.
                        If nomCourant = "" Then GoTo ProchaineBoucle2
                        If mTabStationsPourMÀJPrévMétéo Is Nothing Then
                            déjàDansTableau = False
                        Else
                            déjàDansTableau = False
                            For nCourant = LBound(mTabStationsPourMÀJPrévMétéo) To UBound(mTabStationsPourMÀJPrévMétéo)
                                If mTabStationsPourMÀJPrévMétéo(nCourant).nomFichPrévMétéoDownloadé = nomCourant Then
                                    déjàDansTableau = True
                                    Exit For
                                End If
                            Next nCourant
                        End If
                        If déjàDansTableau = False Then
                            ReDim Preserve mTabStationsPourMÀJPrévMétéo(nCourant3)
                            'Ajouter les attributs de la nouvelle station
                            mTabStationsPourMÀJPrévMétéo(nCourant3).fuseauHoraire = CType(.Fields("FuseauHoraire").Value, Single)
                            mTabStationsPourMÀJPrévMétéo(nCourant3).nomFichPrévMétéoDownloadé = CType(.Fields("NomFichPrévMétéoBrutes").Value, String)
                            mTabStationsPourMÀJPrévMétéo(nCourant3).nomFichPrévMétéoCipra = CType(.Fields("NomFichPrévMétéoCipra").Value, String)
                            nCourant3 = nCourant3 + 1
                        End If
                    End If
ProchaineBoucle2:
                End With
                rst1.Close()
            Next nCourant2
        End If

        FermerBdCipra(dbCipra)

        '-------------------------------------------------------------------
        'Vérifier s'il existe des stations à traiter; sinon, en informer
        'l'usager
        '-------------------------------------------------------------------
        If mTabStationsPourMÀJPrévMétéo Is Nothing Then
            nbStationsSélectionnées = 0
        Else : nbStationsSélectionnées = mTabStationsPourMÀJPrévMétéo.GetLength(0)
        End If
        If nbStationsSélectionnées > 0 Then
            InitTabStationsPourMÀJPrévMétéo = True
            Exit Function
        Else
            msg = MÀJ_Msg34(gintLangue)
            ÉcrireTexteDansFichierLog(msg)
            ÉcrireSéparateurMsgDansFichierLog()
            InitTabStationsPourMÀJPrévMétéo = False
            Exit Function
        End If

' Same error handling as for observations: log the error, close the database and return False.
InitTabStationsPourMÀJPrévMétéoErr:
        msg = MSG_ERREUR(gintLangue) & vbCrLf & _
            ResolveResString(MSG_ERREUR_NO(gintLangue), "|1", CStr(Err.Number)) & _
            vbCrLf & Err.Description
        ÉcrireTexteDansFichierLog(msg)
        ÉcrireSéparateurMsgDansFichierLog()
        InitTabStationsPourMÀJPrévMétéo = False
        FermerBdCipra(dbCipra)
        Exit Function

    End Function

    '-------------------------------------------------------------------
    'PROCÉDURE : JourValide
    'BUT       : Retourne True ou False selon que le jour passé en argument
    '               est valide ou non
    'ARGUMENTS : jr : Jour à vérifier
    '-------------------------------------------------------------------
    Private Function JourValide(ByVal jr As Integer) As Boolean
        ' Day of year from 1 to 366, regardless of leap years. Day 366 in a 365-day year gives 1
        ' January of the next year once the date is built, and the year checks then reject it.
        If jr >= 1 And jr <= 366 Then
            JourValide = True
        Else : JourValide = False
        End If
    End Function

    '-------------------------------------------------------------------
    'PROCÉDURE : JourValidePrévMétéo
    'BUT       : Retourne True ou False selon que le jour passé en argument
    '               est valide ou non
    'ARGUMENTS : jr : Jour à vérifier
    '-------------------------------------------------------------------
    Private Function JourValidePrévMétéo(ByVal jr As Integer) As Boolean
        ' Day of month from 1 to 31, whatever the month.
        If jr >= 1 And jr <= 31 Then
            JourValidePrévMétéo = True
        Else : JourValidePrévMétéo = False
        End If

    End Function

    '-------------------------------------------------------------------
    'PROCÉDURE : MainValidationFichMétéo
    'BUT       : Tous les appels aux fonctions nécessaires à la validation
    '               d'un fichier MétéoBrut
    '-------------------------------------------------------------------
    Public Sub MainValidationFichMétéo()

        ' For each station, in order: read the raw file from the hour after what fichMétéoCipra
        ' holds, clamp slight overshoots, correct larger ones, optionally log large variations and
        ' heavy rain, fill the missing hours, then append to fichMétéoCipra. A failing step skips
        ' the rest for that station, but its files are still closed.
        Dim succès As Boolean
        Dim i As Integer
        Dim msg As String
        Dim indexProchaineDonnée As Integer
        Dim nomFichMétéoBrut As String
        Dim nomFichMétéoCipra As String
        Dim blnVariationImportante As Boolean
        Dim blnPrécipitationsÉlevées As Boolean

        ' The progress form is prepared before any work: Label1 names the process, the bar is
        ' reset and Label2 is cleared, with DoEvents letting the form repaint.
        Cursor.Current = Cursors.WaitCursor
        gFormExécutionAutomatique.Label1.Text = MÀJ_DONNÉES_MÉTÉO(gintLangue)
        gFormExécutionAutomatique.ProgressBar1.Value = 0
        gFormExécutionAutomatique.Label2.Text = ""
        DoEvents()
        Cursor.Current = Cursors.WaitCursor
        gFormExécutionAutomatique.Refresh()

        '-------------------------------------------------------------------
        'Inscrire dans le fichier des messages le début du processus de
        'mise à jour des données météo
        '-------------------------------------------------------------------
        msg = MÀJ_DONNÉES_MÉTÉO(gintLangue)
        ÉcrireTexteDansFichierLog(msg)
        ÉcrireSéparateurMsgDansFichierLog()

        '-------------------------------------------------------------------
        'Lire les options de recherche des variations importantes et des
        'précipitations élevées
        '-------------------------------------------------------------------
        blnVariationImportante = FichCipraIniLireValeurVariationMAJMétéo()
        blnPrécipitationsÉlevées = FichCipraIniLireValeurPrécipÉlevéMAJMétéo()

        'Quitter si une erreur se produit dans l'initialisation du tableau
        'mTabStationsPourMÀJDonnéesMétéo
        succès = InitTabStationsPourMÀJDonnéesMétéo()
        ' With no station to process, or after a database error, nothing else is done; the reason
        ' has already been logged.
        If succès = False Then
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        i = 0
        gFormExécutionAutomatique.ProgressBar1.Minimum = 0
        ' The bar's maximum is the number of stations, and its value is set to the 1-based count
        ' of the current station before each one is processed.
        gFormExécutionAutomatique.ProgressBar1.Maximum = UBound(mTabStationsPourMÀJDonnéesMétéo) - LBound(mTabStationsPourMÀJDonnéesMétéo) + 1

        ' mNoStation is the loop variable itself, so every helper called below sees the current
        ' station through it.
        For mNoStation = LBound(mTabStationsPourMÀJDonnéesMétéo) To UBound(mTabStationsPourMÀJDonnéesMétéo)
            i = i + 1
            gFormExécutionAutomatique.ProgressBar1.Value = i
            gFormExécutionAutomatique.Label2.Text = mTabStationsPourMÀJDonnéesMétéo(mNoStation).nomStation & "..."
            DoEvents()
            Cursor.Current = Cursors.WaitCursor
            gFormExécutionAutomatique.Refresh()

            msg = mTabStationsPourMÀJDonnéesMétéo(mNoStation).nomStation & "..."
            ÉcrireTexteDansFichierLog(msg)
            ÉcrireSéparateurMsgDansFichierLog()

            'Ouvrir le fichier fichMétéoBrut en lecture
            nomFichMétéoBrut = Combine(gstrDossierAnnée, mTabStationsPourMÀJDonnéesMétéo(mNoStation).nomFichMétéoDownloadé)
            ' Each Ouvrir call reports whether the file could be opened. The later steps for the
            ' station depend on it, and only files that were actually opened are closed at the
            ' end.
            succès = OuvrirFichierMétéoBrutEnLecture(nomFichMétéoBrut, mNoFichMétéoBrut)
            If succès = True Then
                'Ouvrir le fichier fichMétéoCipra en lecture/écriture
                nomFichMétéoCipra = Combine(gstrDossierAnnée, mTabStationsPourMÀJDonnéesMétéo(mNoStation).nomFichMétéoCipra)
                succès = OuvrirFichierCipEnLectureÉcriture(nomFichMétéoCipra, ANNÉE_COURANTE, mNoFichMétéoCipra)

                DoEvents()
                Cursor.Current = Cursors.WaitCursor
                gFormExécutionAutomatique.Refresh()

                If succès = True Then
                    'Déterminer s'il s'agit d'un nouveau fichier
                    If LOF(mNoFichMétéoCipra) = 0 Then
                        ' Must be set before ChercheProchaineDonnée and
                        ' TransférerTableauDsFichCipra run, because both branch on it.
                        mblnFichCipVide = True
                    Else : mblnFichCipVide = False
                    End If

                    'Chercher l'index dans fichMétéoBrut de la prochaine donnée à inscrire
                    succès = ChercheProchaineDonnée(indexProchaineDonnée)

                    DoEvents()
                    Cursor.Current = Cursors.WaitCursor
                    gFormExécutionAutomatique.Refresh()

                    ' Each stage runs only if the previous one succeeded. RemplirTableau always
                    ' returns True, so problems found while reading appear only in the log.
                    If succès = True Then
                        'Lire les données de fichMétéoBrut à partir de la prochaine donnée
                        succès = RemplirTableau(indexProchaineDonnée)
                        DoEvents()
                        Cursor.Current = Cursors.WaitCursor
                        gFormExécutionAutomatique.Refresh()

                        If succès = True Then
                            ' Clamping must come before the extreme correction; otherwise slight
                            ' overshoots would be interpolated or would stop the station.
                            CorrigerDonnéesLégerHorsLimite()
                            'Corriger les données hors limite
                            succès = CorrigerDonnéesExtrêmeHorsLimite()
                            ' When an extreme value cannot be corrected, nothing is appended to
                            ' the Cipra file for this station.
                            If succès = True Then
                                'Rechercher les variations importantes parmi les données
                                If blnVariationImportante = True Then
                                    RechercherVariationImportante()
                                End If
                                'Rechercher les précipitations élevées
                                If blnPrécipitationsÉlevées = True Then
                                    RechercherPrécipitationsÉlevées()
                                End If
                                'Estimer les lignes manquantes par interpolation linéaire
                                PatcherLignesVides()
                                'Transférer les données dans fichMétéoCipra
                                TransférerTableauDsFichCipra()
                            End If
                        End If
                    End If

                    'Fermer le fichier fichMétéoCipra
                    FermerFichierCip(mNoFichMétéoCipra)
                End If

                'Fermer le fichier fichMétéoBrut
                FermerFichierMétéoBrut(mNoFichMétéoBrut)
            End If

            '-------------------------------------------------------------------
            'Réinitialiser les tableaux avant de passer à la station suivante
            '-------------------------------------------------------------------
            mIndexFichMétéoBrut = Nothing
            ' Both arrays are grown with ReDim Preserve, so they are cleared here before the next
            ' station.
            mTabDonnéesMétéoBrutes = Nothing

        Next mNoStation
        Cursor.Current = Cursors.Default

    End Sub

    '-------------------------------------------------------------------
    'PROCÉDURE : MainValidationFichPrévMétéo
    'BUT       : Tous les appels aux fonctions nécessaires à la validation
    '               d'un fichier PrévMétéoBrut
    '-------------------------------------------------------------------
    Public Sub MainValidationFichPrévMétéo()

        ' Forecast counterpart of MainValidationFichMétéo. For each distinct raw forecast file, it
        ' opens that file and the Cipra forecast file and reads every record of the current year.
        ' It checks every value and, only if all pass, writes a new header and the records. A
        ' failing step skips the rest for that file, but opened files are still closed.
        Dim succès As Boolean
        Dim i As Integer
        Dim msg As String
        Dim nomFichPrévMétéoBrut As String
        Dim nomFichPrévMétéoCipra As String

        Cursor.Current = Cursors.WaitCursor
        gFormExécutionAutomatique.Label1.Text = MÀJ_PRÉV_MÉTÉO(gintLangue)
        gFormExécutionAutomatique.ProgressBar1.Value = 0
        gFormExécutionAutomatique.Label2.Text = ""
        DoEvents()
        Cursor.Current = Cursors.WaitCursor
        gFormExécutionAutomatique.Refresh()

        '-------------------------------------------------------------------
        'Inscrire dans le fichier des messages le début du processus de
        'mise à jour des prévisions météo
        '-------------------------------------------------------------------
        msg = MÀJ_PRÉV_MÉTÉO(gintLangue)
        ÉcrireTexteDansFichierLog(msg)
        ÉcrireSéparateurMsgDansFichierLog()

        'Quitter si une erreur se produit dans l'initialisation du tableau
        'mTabStationsPourMÀJPrévMétéo
        succès = InitTabStationsPourMÀJPrévMétéo()
        If succès = False Then
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        i = 0
        gFormExécutionAutomatique.ProgressBar1.Minimum = 0
        gFormExécutionAutomatique.ProgressBar1.Maximum = UBound(mTabStationsPourMÀJPrévMétéo) - LBound(mTabStationsPourMÀJPrévMétéo) + 1
        ' Here mNoStation indexes the forecast list, which has one entry per raw forecast file.
        For mNoStation = LBound(mTabStationsPourMÀJPrévMétéo) To UBound(mTabStationsPourMÀJPrévMétéo)
            i = i + 1
            gFormExécutionAutomatique.ProgressBar1.Value = i
            ' Progress and log show the raw forecast file name, because entries are per file
            ' rather than per station.
            gFormExécutionAutomatique.Label2.Text = mTabStationsPourMÀJPrévMétéo(mNoStation).nomFichPrévMétéoDownloadé & "..."
            DoEvents()
            Cursor.Current = Cursors.WaitCursor
            gFormExécutionAutomatique.Refresh()

            msg = mTabStationsPourMÀJPrévMétéo(mNoStation).nomFichPrévMétéoDownloadé & "..."
            ÉcrireTexteDansFichierLog(msg)
            ÉcrireSéparateurMsgDansFichierLog()

            'Ouvrir le fichier fichPrévMétéoBrut en lecture
            nomFichPrévMétéoBrut = Combine(gstrDossierAnnée, mTabStationsPourMÀJPrévMétéo(mNoStation).nomFichPrévMétéoDownloadé)
            succès = OuvrirFichierPrévMétéoBrutEnLecture(nomFichPrévMétéoBrut, mNoFichPrévMétéoBrut)
            If succès = True Then
                'Ouvrir le fichier fichPrévMétéoCipra en écriture
                nomFichPrévMétéoCipra = Combine(gstrDossierAnnée, mTabStationsPourMÀJPrévMétéo(mNoStation).nomFichPrévMétéoCipra)
                ' This file is closed after the checks even when nothing has been written to it.
                succès = OuvrirFichierPrvEnÉcriture(nomFichPrévMétéoCipra, mNoFichPrévMétéoCipra)

                DoEvents()
                Cursor.Current = Cursors.WaitCursor
                gFormExécutionAutomatique.Refresh()
                If succès = True Then

                    'Lire toutes les données dans fichPrévMétéoBrut
                    succès = RemplirTableauPrévMétéo()
                    DoEvents()
                    Cursor.Current = Cursors.WaitCursor
                    gFormExécutionAutomatique.Refresh()
                    If succès = True Then
                        'Vérifier si les valeurs lues sont valides
                        succès = VérifierValeursPrévMétéo()
                        ' A single invalid value in any record blocks the whole file.
                        If succès = True Then
                            'Transférer les données dans fichPrévMétéoCipra
                            TransférerTableauPrévMétéoDsFichCipra()
                        End If
                    End If
                    'Fermer le fichier fichPrévMétéoCipra
                    FermerFichierPrv(mNoFichPrévMétéoCipra)
                End If
                'Fermer le fichier fichPrévMétéoBrut
                FermerFichierPrévMétéoBrut(mNoFichPrévMétéoBrut)
            End If

            '-------------------------------------------------------------------
            'Réinitialiser le tableau avant de passer à la station suivante
            '-------------------------------------------------------------------
            mTabPrévMétéoBrutes = Nothing

        Next mNoStation
        Cursor.Current = Cursors.Default

    End Sub

    '-------------------------------------------------------------------
    'PROCÉDURE : MoisValidePrévMétéo
    'BUT       : Retourne True ou False selon que le mois passé en argument
    '               est valide ou non
    'ARGUMENTS : mois : Mois à vérifier
    '-------------------------------------------------------------------
    Private Function MoisValidePrévMétéo(ByVal mois As Integer) As Boolean
        ' Month from 1 to 12.
        If mois >= 1 And mois <= 12 Then
            MoisValidePrévMétéo = True
        Else : MoisValidePrévMétéo = False
        End If
    End Function

    '-------------------------------------------------------------------
    'PROCÉDURE : NbDonnéesValidesDsLigne
    'BUT       : Retourner le nombre de données valides sur une ligne se
    '               trouvant dans le fichier fichMétéoBrut
    'ARGUMENTS : ligne : Ligne à vérifier
    '-------------------------------------------------------------------
    Private Function NbDonnéesValidesDsLigne(ByVal ligne As String) As Integer
        ' Counts the leading fields of a raw observation line that parse as their expected type,
        ' stopping at the first failure. Fields 1-3 (year, day, hour) must be non-negative Shorts,
        ' fields 4, 10 and 21 signed Shorts, and all others numbers readable as Single. A line
        ' whose fifth field is bad returns 4; a fully valid line returns 23.
        Dim i As Integer
        Dim valeur As String = Nothing

        For i = 1 To NB_NORMAL_DE_DONNÉES_DS_UNE_LIGNE
            ' The extraction's return value is not checked. Every caller first requires 22 commas,
            ' so all 23 fields exist.
            ExtraitValeurDeLigne(ligne, i, valeur)
            Select Case i
                Case 1, 2, 3
                    If EstValeurShortPositif(valeur) = False Then Exit For
                Case 4, 10, 21
                    If EstValeurShort(valeur) = False Then Exit For
                ' Fields 22 and 23 are also checked as Single, although RemplirUneLigneDsTableau
                ' stores fields only up to 21.
                Case Else
                    If EstValeurSingle(valeur) = False Then Exit For
            End Select
        Next i
        ' After a full pass the For variable is one past the limit, so i - 1 gives 23. After Exit
        ' For, it gives the number of fields before the failing one.
        NbDonnéesValidesDsLigne = i - 1
    End Function

    '-------------------------------------------------------------------
    'PROCÉDURE : NbDonnéesValidesDsLignePrévMétéo
    'BUT       : Retourner le nombre de données valides sur une ligne se
    '               trouvant dans le fichier PrévMétéoBrut
    'ARGUMENTS : ligne : Ligne à vérifier
    '-------------------------------------------------------------------
    Private Function NbDonnéesValidesDsLignePrévMétéo(ByVal ligne As String) As Integer
        ' Forecast version of the field count. Fields 1-4 (year, month, day, hour), 6, 7, 9 and 10
        ' must be non-negative Shorts, field 5 a signed Short and field 8 a Single. A decimal
        ' value in any of the Short fields therefore makes the line fail.
        Dim i As Integer
        Dim valeur As String = Nothing

        For i = 1 To NB_NORMAL_DE_DONNÉES_DS_UNE_LIGNE_PRÉV_MÉTÉO
            ExtraitValeurDeLigne(ligne, i, valeur)
            Select Case i
                Case 1, 2, 3, 4, 6, 7, 9, 10
                    If EstValeurShortPositif(valeur) = False Then Exit For
                Case 5
                    If EstValeurShort(valeur) = False Then Exit For
                Case 8
                    If EstValeurSingle(valeur) = False Then Exit For
            End Select
        Next i
        NbDonnéesValidesDsLignePrévMétéo = i - 1

    End Function

    '-------------------------------------------------------------------
    'PROCÉDURE : NbVirgulesDsLigne
    'BUT       : Retourner le nombre de virgules dans une ligne
    'ARGUMENTS : ligne : Ligne à vérifier
    '-------------------------------------------------------------------
    Private Function NbVirgulesDsLigne(ByVal ligne As String) As Integer
        ' Counts every comma; an empty line gives 0. 22 commas mark a raw observation line and 9 a
        ' raw forecast line.
        Dim nbVirg As Integer
        Dim pos As Integer = 0

        nbVirg = 0
        Do
            pos = InStr(pos + 1, ligne, ",")
            If pos = 0 Then Exit Do
            nbVirg = nbVirg + 1
        Loop
        NbVirgulesDsLigne = nbVirg
    End Function

    '-------------------------------------------------------------------
    'PROCÉDURE : PatcherLignesVides
    'BUT       : Estimer par interpolation linéaire les données des lignes
    '               manquantes à partir des données valides qui les
    '               précèdent et qui les suivent
    '-------------------------------------------------------------------
    Private Sub PatcherLignesVides()
        ' Fills each placeholder left by RemplirTableau from the nearest real records on each
        ' side, field by field, using array indices as the time axis. Placeholders are inserted
        ' only right before a real record, never before the first one, and at most three in a row,
        ' so both walks stop inside the array and each estimate spans at most four hours. From
        ' solar radiation on, a field takes the sensor-absent code when either neighbour has it;
        ' the first five fields are interpolated unconditionally.
        Dim dateDébutPluie As Date
        Dim i, plancher, plafond As Integer
        Dim indexDébut, indexFin, indexIntermédiaire As Integer
        Dim de2dt As Double
        Dim valA As Single
        Dim valB As Single

        ' A single forward pass. In a run of placeholders each one is filled separately, and each
        ' recomputes the same pair of bounds.
        For i = LBound(mTabDonnéesMétéoBrutes) To UBound(mTabDonnéesMétéoBrutes)
            If mTabDonnéesMétéoBrutes(i).donnéeManquante = True Then
                'Déterminer l'index des données valides avant et après
                'la ligne manquante
                plancher = i - 1
                ' Walks back to the nearest real record. With placeholders at 6 and 7 between real
                ' records at 5 and 8, both get plancher 5 and plafond 8 and are estimated at
                ' positions 6 and 7.
                Do Until mTabDonnéesMétéoBrutes(plancher).donnéeManquante = False
                    plancher = plancher - 1
                Loop
                plafond = i + 1
                Do Until mTabDonnéesMétéoBrutes(plafond).donnéeManquante = False
                    plafond = plafond + 1
                Loop

                indexDébut = plancher
                indexFin = plafond
                indexIntermédiaire = i

                'Température maximale de l'air
                valA = mTabDonnéesMétéoBrutes(plancher).températureMaxAir
                valB = mTabDonnéesMétéoBrutes(plafond).températureMaxAir
                ' Each field is interpolated at index i and rounded to three decimals, as in
                ' CorrigerDonnéeExtrême.
                ModuleGénéral.InterpolationLinéaire(indexDébut, valA, indexFin, valB, indexIntermédiaire, de2dt)
                mTabDonnéesMétéoBrutes(i).températureMaxAir = CSng(Format(de2dt, "0.000"))

                'Température minimale de l'air
                valA = mTabDonnéesMétéoBrutes(plancher).températureMinAir
                valB = mTabDonnéesMétéoBrutes(plafond).températureMinAir
                ModuleGénéral.InterpolationLinéaire(indexDébut, valA, indexFin, valB, indexIntermédiaire, de2dt)
                mTabDonnéesMétéoBrutes(i).températureMinAir = CSng(Format(de2dt, "0.000"))

                'Température moyenne de l'air
                valA = mTabDonnéesMétéoBrutes(plancher).températureMoyAir
                valB = mTabDonnéesMétéoBrutes(plafond).températureMoyAir
                ModuleGénéral.InterpolationLinéaire(indexDébut, valA, indexFin, valB, indexIntermédiaire, de2dt)
                mTabDonnéesMétéoBrutes(i).températureMoyAir = CSng(Format(de2dt, "0.000"))

                'Humidité relative
                valA = mTabDonnéesMétéoBrutes(plancher).humiditéRelative
                valB = mTabDonnéesMétéoBrutes(plafond).humiditéRelative
                ModuleGénéral.InterpolationLinéaire(indexDébut, valA, indexFin, valB, indexIntermédiaire, de2dt)
                mTabDonnéesMétéoBrutes(i).humiditéRelative = CSng(Format(de2dt, "0.000"))

                'Précipitations
                valA = mTabDonnéesMétéoBrutes(plancher).précipitations
                valB = mTabDonnéesMétéoBrutes(plafond).précipitations
                ModuleGénéral.InterpolationLinéaire(indexDébut, valA, indexFin, valB, indexIntermédiaire, de2dt)
                mTabDonnéesMétéoBrutes(i).précipitations = CSng(Format(de2dt, "0.000"))

                'Heure et minute de début de la pluie
                valA = mTabDonnéesMétéoBrutes(plancher).débutPluieHeureMinute
                valB = mTabDonnéesMétéoBrutes(plafond).débutPluieHeureMinute
                ' The rain start is rebuilt from the placeholder's own hour and the precipitation
                ' interpolated just above, exactly as in CorrigerDonnéeExtrême. With positive
                ' precipitation it becomes the half hour before (a record at 14:00 gets 1330);
                ' otherwise it becomes the plain hour.
                If valA <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT And valB <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                    If mTabDonnéesMétéoBrutes(i).précipitations > 0 Then
                        dateDébutPluie = mTabDonnéesMétéoBrutes(i).dateHeure.AddMinutes(-30)
                        de2dt = dateDébutPluie.Hour * 100 + 30
                    Else
                        de2dt = mTabDonnéesMétéoBrutes(i).dateHeure.Hour * 100
                    End If
                Else
                    de2dt = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
                End If
                mTabDonnéesMétéoBrutes(i).débutPluieHeureMinute = CInt(de2dt)

                'Radiation solaire
                valA = mTabDonnéesMétéoBrutes(plancher).radiationSolaire
                valB = mTabDonnéesMétéoBrutes(plafond).radiationSolaire
                If valA <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT And valB <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                    ModuleGénéral.InterpolationLinéaire(indexDébut, valA, indexFin, valB, indexIntermédiaire, de2dt)
                Else
                    de2dt = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
                End If
                mTabDonnéesMétéoBrutes(i).radiationSolaire = CSng(Format(de2dt, "0.000"))

                'Température de l'air à 5 cm
                valA = mTabDonnéesMétéoBrutes(plancher).températureAir5cm
                valB = mTabDonnéesMétéoBrutes(plafond).températureAir5cm
                If valA <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT And valB <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                    ModuleGénéral.InterpolationLinéaire(indexDébut, valA, indexFin, valB, indexIntermédiaire, de2dt)
                Else
                    de2dt = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
                End If
                mTabDonnéesMétéoBrutes(i).températureAir5cm = CSng(Format(de2dt, "0.000"))

                'Température du sol à 5 cm
                valA = mTabDonnéesMétéoBrutes(plancher).températureDuSol5cm
                valB = mTabDonnéesMétéoBrutes(plafond).températureDuSol5cm
                If valA <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT And valB <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                    ModuleGénéral.InterpolationLinéaire(indexDébut, valA, indexFin, valB, indexIntermédiaire, de2dt)
                Else
                    de2dt = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
                End If
                mTabDonnéesMétéoBrutes(i).températureDuSol5cm = CSng(Format(de2dt, "0.000"))

                'Température du sol à 10 cm
                valA = mTabDonnéesMétéoBrutes(plancher).températureDuSol10cm
                valB = mTabDonnéesMétéoBrutes(plafond).températureDuSol10cm
                If valA <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT And valB <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                    ModuleGénéral.InterpolationLinéaire(indexDébut, valA, indexFin, valB, indexIntermédiaire, de2dt)
                Else
                    de2dt = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
                End If
                mTabDonnéesMétéoBrutes(i).températureDuSol10cm = CSng(Format(de2dt, "0.000"))

                'Température du sol à 20 cm
                valA = mTabDonnéesMétéoBrutes(plancher).températureDuSol20cm
                valB = mTabDonnéesMétéoBrutes(plafond).températureDuSol20cm
                If valA <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT And valB <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                    ModuleGénéral.InterpolationLinéaire(indexDébut, valA, indexFin, valB, indexIntermédiaire, de2dt)
                Else
                    de2dt = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
                End If
                mTabDonnéesMétéoBrutes(i).températureDuSol20cm = CSng(Format(de2dt, "0.000"))

                'Température du sol à 50 cm
                valA = mTabDonnéesMétéoBrutes(plancher).températureDuSol50cm
                valB = mTabDonnéesMétéoBrutes(plafond).températureDuSol50cm
                If valA <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT And valB <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                    ModuleGénéral.InterpolationLinéaire(indexDébut, valA, indexFin, valB, indexIntermédiaire, de2dt)
                Else
                    de2dt = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
                End If
                mTabDonnéesMétéoBrutes(i).températureDuSol50cm = CSng(Format(de2dt, "0.000"))

                'Vitesse du vent
                valA = mTabDonnéesMétéoBrutes(plancher).vitesseVent
                valB = mTabDonnéesMétéoBrutes(plafond).vitesseVent
                If valA <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT And valB <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                    ModuleGénéral.InterpolationLinéaire(indexDébut, valA, indexFin, valB, indexIntermédiaire, de2dt)
                Else
                    de2dt = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
                End If
                mTabDonnéesMétéoBrutes(i).vitesseVent = CSng(Format(de2dt, "0.000"))

                'Direction du vent
                valA = mTabDonnéesMétéoBrutes(plancher).directionVent
                valB = mTabDonnéesMétéoBrutes(plafond).directionVent
                If valA <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT And valB <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                    ' Wind direction again goes through the dedicated direction routine.
                    ModuleGénéral.InterpolationLinéaireDirectionVent(indexDébut, valA, indexFin, valB, indexIntermédiaire, de2dt)
                Else
                    de2dt = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
                End If
                mTabDonnéesMétéoBrutes(i).directionVent = CSng(Format(de2dt, "0.000"))

                'Pression atmosphérique
                valA = mTabDonnéesMétéoBrutes(plancher).pressionAtmos
                valB = mTabDonnéesMétéoBrutes(plafond).pressionAtmos
                If valA <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT And valB <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                    ModuleGénéral.InterpolationLinéaire(indexDébut, valA, indexFin, valB, indexIntermédiaire, de2dt)
                Else
                    de2dt = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
                End If
                mTabDonnéesMétéoBrutes(i).pressionAtmos = CSng(Format(de2dt, "0.000"))

                'Mouillure du feuillage, indice relatif
                valA = mTabDonnéesMétéoBrutes(plancher).mouillureFeuillageIndiceRelatif
                valB = mTabDonnéesMétéoBrutes(plafond).mouillureFeuillageIndiceRelatif
                If valA <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT And valB <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                    ModuleGénéral.InterpolationLinéaire(indexDébut, valA, indexFin, valB, indexIntermédiaire, de2dt)
                Else
                    de2dt = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
                End If
                mTabDonnéesMétéoBrutes(i).mouillureFeuillageIndiceRelatif = CSng(Format(de2dt, "0.000"))

                'Mouillure du feuillage, nombre de minutes au-dessus du seuil
                valA = mTabDonnéesMétéoBrutes(plancher).mouillureFeuillageNbMinAuDessusSeuil
                valB = mTabDonnéesMétéoBrutes(plafond).mouillureFeuillageNbMinAuDessusSeuil
                If valA <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT And valB <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                    ModuleGénéral.InterpolationLinéaire(indexDébut, valA, indexFin, valB, indexIntermédiaire, de2dt)
                Else
                    de2dt = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
                End If
                ' Integer minutes are rounded with CInt.
                mTabDonnéesMétéoBrutes(i).mouillureFeuillageNbMinAuDessusSeuil = CInt(de2dt)

            End If
        Next i

    End Sub

    '-------------------------------------------------------------------
    'PROCÉDURE : RechercherPrécipitationsÉlevées
    'BUT       : Rechercher les données sur les précipitations
    '               supérieures à 50 mm et les inscrire au fichier des messages
    '-------------------------------------------------------------------
    Private Sub RechercherPrécipitationsÉlevées()
        ' Logs every real record whose precipitation is above 50, skipping placeholders and the
        ' sensor-absent code. It changes no data, and it runs only when the matching option is
        ' set.
        Dim i As Integer
        Dim msg As String, msgPrécip As String
        Dim curPrécipitation As Single

        msgPrécip = MSG_PRÉCIP(gintLangue)
        ' Runs after both correction steps, so it sees the corrected values.
        For i = LBound(mTabDonnéesMétéoBrutes) To UBound(mTabDonnéesMétéoBrutes)
            If mTabDonnéesMétéoBrutes(i).donnéeManquante <> True Then
                curPrécipitation = mTabDonnéesMétéoBrutes(i).précipitations
                If curPrécipitation <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                    ' Strictly greater than 50, so a value of exactly 50 is not reported.
                    If curPrécipitation > 50 Then
                        msg = Combine(gstrDossierAnnée, mTabStationsPourMÀJDonnéesMétéo(mNoStation).nomFichMétéoDownloadé) & Space(2) & _
                            LaDateJourMoisAnnéeAuLong(mTabDonnéesMétéoBrutes(i).dateHeure) & ", " & _
                            CStr(mTabDonnéesMétéoBrutes(i).dateHeure.Hour) & "h00" & vbCrLf & _
                            ResolveResString(MÀJ_Msg27(gintLangue), "|1", msgPrécip, _
                                "|2", CStr(curPrécipitation))
                        ÉcrireTexteDansFichierLog(msg)
                        ÉcrireSéparateurMsgDansFichierLog()
                    End If
                End If
            End If
        Next i

    End Sub

    '-------------------------------------------------------------------
    'PROCÉDURE : RechercherVariationImportante
    'BUT       : Rechercher les variations importantes des températures
    '               sur trois heures consécutives et les inscrire au
    '               fichier des messages
    '-------------------------------------------------------------------
    Private Sub RechercherVariationImportante()
        ' Logs sudden temperature spikes without changing data. Within each run of consecutive
        ' real records, it takes every window of three hours and, for the eight temperature
        ' fields, compares the middle value with the mean of its neighbours. It runs before
        ' PatcherLignesVides, so placeholders still break the runs and no window spans a missing
        ' hour.
        Dim i, j, l, indiceDébut, indiceFin As Integer
        Dim msgDonnéeVariable As String = Nothing
        Dim msg As String
        Dim valeurA As Single, valeurB As Single, valeurC As Single, variation As Single, variationMax As Single

        i = LBound(mTabDonnéesMétéoBrutes)
        Do While i <= UBound(mTabDonnéesMétéoBrutes)
            'Repérer le début d'une série de données non manquantes
            Do While i <= UBound(mTabDonnéesMétéoBrutes)
                ' Skips placeholders to find the start of the next run of real records.
                If mTabDonnéesMétéoBrutes(i).donnéeManquante = False Then Exit Do
                i = i + 1
            Loop
            indiceDébut = i
            i = i + 1
            'Repérer la fin de la série
            Do While i <= UBound(mTabDonnéesMétéoBrutes)
                If mTabDonnéesMétéoBrutes(i).donnéeManquante = True Then Exit Do
                i = i + 1
            Loop
            ' indiceFin is the last real record of the run. i now points at the placeholder that
            ' ended the run, or past the end of the array.
            indiceFin = i - 1

            ' A run shorter than three records yields no window.
            For j = indiceDébut To indiceFin - 2
                ' Each case loads the field's label, the three values and the threshold, which is
                ' 5.5 for every field.
                For l = 1 To 8
                    Select Case l
                        Case 1
                            msgDonnéeVariable = MSG_TEMP_MAX_AIR(gintLangue)
                            valeurA = mTabDonnéesMétéoBrutes(j).températureMaxAir
                            valeurB = mTabDonnéesMétéoBrutes(j + 1).températureMaxAir
                            valeurC = mTabDonnéesMétéoBrutes(j + 2).températureMaxAir
                            variationMax = 5.5
                        Case 2
                            msgDonnéeVariable = MSG_TEMP_MIN_AIR(gintLangue)
                            valeurA = mTabDonnéesMétéoBrutes(j).températureMinAir
                            valeurB = mTabDonnéesMétéoBrutes(j + 1).températureMinAir
                            valeurC = mTabDonnéesMétéoBrutes(j + 2).températureMinAir
                            variationMax = 5.5
                        Case 3
                            msgDonnéeVariable = MSG_TEMP_MOY_AIR(gintLangue)
                            valeurA = mTabDonnéesMétéoBrutes(j).températureMoyAir
                            valeurB = mTabDonnéesMétéoBrutes(j + 1).températureMoyAir
                            valeurC = mTabDonnéesMétéoBrutes(j + 2).températureMoyAir
                            variationMax = 5.5
                        Case 4
                            msgDonnéeVariable = MSG_TEMP_AIR_5CM(gintLangue)
                            valeurA = mTabDonnéesMétéoBrutes(j).températureAir5cm
                            valeurB = mTabDonnéesMétéoBrutes(j + 1).températureAir5cm
                            valeurC = mTabDonnéesMétéoBrutes(j + 2).températureAir5cm
                            variationMax = 5.5
                        Case 5
                            msgDonnéeVariable = MSG_TEMP_SOL_5CM(gintLangue)
                            valeurA = mTabDonnéesMétéoBrutes(j).températureDuSol5cm
                            valeurB = mTabDonnéesMétéoBrutes(j + 1).températureDuSol5cm
                            valeurC = mTabDonnéesMétéoBrutes(j + 2).températureDuSol5cm
                            variationMax = 5.5
                        Case 6
                            msgDonnéeVariable = MSG_TEMP_SOL_10CM(gintLangue)
                            valeurA = mTabDonnéesMétéoBrutes(j).températureDuSol10cm
                            valeurB = mTabDonnéesMétéoBrutes(j + 1).températureDuSol10cm
                            valeurC = mTabDonnéesMétéoBrutes(j + 2).températureDuSol10cm
                            variationMax = 5.5
                        Case 7
                            msgDonnéeVariable = MSG_TEMP_SOL_20CM(gintLangue)
                            valeurA = mTabDonnéesMétéoBrutes(j).températureDuSol20cm
                            valeurB = mTabDonnéesMétéoBrutes(j + 1).températureDuSol20cm
                            valeurC = mTabDonnéesMétéoBrutes(j + 2).températureDuSol20cm
                            variationMax = 5.5
                        Case 8
                            msgDonnéeVariable = MSG_TEMP_SOL_50CM(gintLangue)
                            valeurA = mTabDonnéesMétéoBrutes(j).températureDuSol50cm
                            valeurB = mTabDonnéesMétéoBrutes(j + 1).températureDuSol50cm
                            valeurC = mTabDonnéesMétéoBrutes(j + 2).températureDuSol50cm
                            variationMax = 5.5
                    End Select

                    ' A window where any of the three values is the sensor-absent code is not
                    ' evaluated.
                    If valeurA <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT And valeurB <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT And valeurC <> gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT Then
                        ' Deviation of the middle hour from the mean of its neighbours. Values 10,
                        ' 20, 12 give |20 - 11| = 9, which is above 5.5 and logged; values 10, 14,
                        ' 12 give 3 and are not.
                        variation = Math.Abs(valeurB - (valeurA + valeurC) / 2)
                        If variation > variationMax Then
                            msg = Combine(gstrDossierAnnée, mTabStationsPourMÀJDonnéesMétéo(mNoStation).nomFichMétéoDownloadé) & vbCrLf & _
                                LaDateJourMoisAnnéeAuLong(mTabDonnéesMétéoBrutes(j).dateHeure) & ", " & _
                                CStr(mTabDonnéesMétéoBrutes(j).dateHeure.Hour) & "h00" & vbCrLf & _
                                LaDateJourMoisAnnéeAuLong(mTabDonnéesMétéoBrutes(j + 1).dateHeure) & ", " & _
                                CStr(mTabDonnéesMétéoBrutes(j + 1).dateHeure.Hour) & "h00" & vbCrLf & _
                                LaDateJourMoisAnnéeAuLong(mTabDonnéesMétéoBrutes(j + 2).dateHeure) & ", " & _
                                CStr(mTabDonnéesMétéoBrutes(j + 2).dateHeure.Hour) & "h00" & vbCrLf & _
                                ResolveResString(MÀJ_Msg13(gintLangue), "|1", msgDonnéeVariable, _
                                    "|2", CStr(valeurA), "|3", CStr(valeurB), "|4", CStr(valeurC))
                            ÉcrireTexteDansFichierLog(msg)
                            ÉcrireSéparateurMsgDansFichierLog()
                        End If
                    End If
                Next l
            Next j
            ' Steps over the placeholder that ended the run before looking for the next run.
            i = i + 1
        Loop

    End Sub

    '-------------------------------------------------------------------
    'PROCÉDURE : RemplirTableau
    'BUT       : Remplir le tableau mTabDonnéesMétéoBrutes à partir du fichier
    '               fichMétéoBrut
    'ARGUMENTS : indiceProchaineDonnée : Indice, comme ramené de
    '               ChercheProchaineDonnée(), de la première ligne du fichier
    '               fichMétéoBrut à transférer
    '-------------------------------------------------------------------
    Private Function RemplirTableau(ByVal indiceProchaineDonnée As Integer) As Boolean
        ' Reads the raw file from the starting line into mTabDonnéesMétéoBrutes, one element per
        ' hour. Each accepted line is stored; a step of two to four hours first inserts one to
        ' three placeholders; malformed lines and repeated hours are skipped. Reading stops at the
        ' end of the file, at the first line dated outside the current year, or at a step outside
        ' zero to four hours. If the last line examined was rejected, DéterminerEtAfficherErreur
        ' logs why. Every placeholder is then dated and logged. The function always returns True.
        Dim i, j, k As Integer
        Dim noLigne As Integer
        Dim noAnnée, noJour, noHre, hre As Integer
        Dim noAnnéePréc, noJourPréc, noHrePréc As Integer
        Dim hrePréc, hreCour As Integer
        Dim écartHeures As Long
        Dim compteur As Long
        Dim donnéesValides As Boolean
        Dim dateTemp As Date
        Dim ligneTest As String
        Dim msg As String
        Dim donnéeAnnée As String = Nothing
        Dim donnéeJour As String = Nothing
        Dim donnéeHeure As String = Nothing

        mTabDonnéesMétéoBrutes = Nothing

        'Se positionner sur la première ligne à lire
        i = indiceProchaineDonnée
        ' Resumes from the index entry found by ChercheProchaineDonnée; entries from that point on
        ' are overwritten or added as lines are re-read.
        noLigne = mIndexFichMétéoBrut(i).noLigne
        ' Seeking to the stored position puts the sequential reader back at the start of the
        ' starting line.
        Seek(mNoFichMétéoBrut, mIndexFichMétéoBrut(i).position)

        k = 0
        donnéesValides = True
        Do While Not EOF(mNoFichMétéoBrut)
            'Redimensionner le tableau d'index
            ReDim Preserve mIndexFichMétéoBrut(i)

            'Garder le numéro et la position de la ligne lue
            mIndexFichMétéoBrut(i).noLigne = noLigne
            ' Index entries are recorded for rejected lines too, so DéterminerEtAfficherErreur can
            ' re-read the line right after the last accepted one.
            mIndexFichMétéoBrut(i).position = Seek(mNoFichMétéoBrut)
            ligneTest = LineInput(mNoFichMétéoBrut)

            'Vérifier si la ligne lue est une ligne de données valide et s'il
            'existe un écart de temps avec la ligne précédente
            If NbVirgulesDsLigne(ligneTest) = 22 Then
                ' Only a line with 22 commas and 23 valid fields is parsed. The field check
                ' guarantees that the CInt conversions below succeed.
                If NbDonnéesValidesDsLigne(ligneTest) = NB_NORMAL_DE_DONNÉES_DS_UNE_LIGNE Then
                    ExtraitValeurDeLigne(ligneTest, 1, donnéeAnnée)
                    ExtraitValeurDeLigne(ligneTest, 2, donnéeJour)
                    ExtraitValeurDeLigne(ligneTest, 3, donnéeHeure)
                    noAnnée = CInt(donnéeAnnée)
                    noJour = CInt(donnéeJour)
                    noHre = CInt(donnéeHeure)

                    If JourValide(noJour) And HeureValide(noHre) Then
                        hre = noHre
                        ConvertirHreFormatFichMétéoBrutACipra(hre)
                        ' The date is 1 January plus day minus one, at the raw hour divided by
                        ' 100.
                        dateTemp = New Date(noAnnée, 1, 1, hre, 0, 0).AddDays(noJour - 1)

                        'Arrêter à la fin de l'année courante
                        If dateTemp.Year <> ANNÉE_COURANTE Then Exit Do

                        ' The first line read counts as a one-hour step, since
                        ' ChercheProchaineDonnée has already matched it. As a result, no
                        ' placeholder is put before the first record, which PatcherLignesVides
                        ' relies on.
                        If i = indiceProchaineDonnée Then
                            écartHeures = 1
                        Else
                            ' Later steps are measured from the last accepted line, not from the
                            ' last line read, so skipped lines do not break the chain of hours.
                            hrePréc = noHrePréc
                            ConvertirHreFormatFichMétéoBrutACipra(hrePréc)
                            hreCour = noHre
                            ConvertirHreFormatFichMétéoBrutACipra(hreCour)
                            écartHeures = DateDiff("h", New Date(noAnnéePréc, 1, 1, hrePréc, 0, 0).AddDays(noJourPréc - 1), _
                                New Date(noAnnée, 1, 1, hreCour, 0, 0).AddDays(noJour - 1))
                        End If

                        ' Example: if the last accepted line is at 10:00 and this line is at
                        ' 13:00, the step is 3, so two placeholders for 11:00 and 12:00 come
                        ' before the record.
                        Select Case écartHeures
                            Case 1, 2, 3, 4
                                'Ajouter les lignes manquantes
                                For compteur = 1 To écartHeures - 1
                                    ' Placeholders only get the flag here; their date is set after
                                    ' the loop.
                                    ReDim Preserve mTabDonnéesMétéoBrutes(k)
                                    mTabDonnéesMétéoBrutes(k).donnéeManquante = True
                                    k = k + 1
                                Next compteur
                                ReDim Preserve mTabDonnéesMétéoBrutes(k)
                                RemplirUneLigneDsTableau(i, ligneTest, k)
                                k = k + 1

                                'Garder les informations de la dernière bonne ligne
                                j = i
                                ' The last accepted line's index and date are kept for the next
                                ' step and for the error report.
                                noAnnéePréc = noAnnée
                                noJourPréc = noJour
                                noHrePréc = noHre
                                donnéesValides = True
                            ' A repeated hour is skipped but leaves the flag False, so if nothing
                            ' valid follows, the repeat is reported.
                            Case 0
                                donnéesValides = False
                            ' A backward step or a gap of more than four hours ends reading; the
                            ' rest of the file is not imported on this run.
                            Case Else
                                donnéesValides = False
                                Exit Do
                        End Select
                    Else
                        ' Lines with a bad day or hour, bad fields or the wrong comma count are
                        ' skipped the same way. A later accepted line sets the flag back to True.
                        donnéesValides = False
                    End If
                Else
                    donnéesValides = False
                End If
            Else
                donnéesValides = False
            End If

            i = i + 1
            noLigne = noLigne + 1
        Loop

        '-------------------------------------------------------------------
        'Inscrire le message d'erreur approprié si une ligne invalide a été lue
        '-------------------------------------------------------------------
        If donnéesValides = False Then
            ' Reported only if the last line examined was rejected; j is the index entry of the
            ' last accepted line.
            DéterminerEtAfficherErreur(j)
        End If

        ' The index is no longer needed once the error report, which re-reads lines through it, is
        ' done.
        Erase mIndexFichMétéoBrut

        '-------------------------------------------------------------------
        'Donner une date et une heure aux lignes manquantes et les signaler
        '-------------------------------------------------------------------
        For i = LBound(mTabDonnéesMétéoBrutes) + 1 To UBound(mTabDonnéesMétéoBrutes)
            ' Starts at the second element because the first is a real record. Each placeholder
            ' takes its predecessor's time plus one hour, so consecutive placeholders chain.
            If mTabDonnéesMétéoBrutes(i).donnéeManquante = True Then
                mTabDonnéesMétéoBrutes(i).dateHeure = mTabDonnéesMétéoBrutes(i - 1).dateHeure.AddHours(1)
                noAnnée = mTabDonnéesMétéoBrutes(i).dateHeure.Year
                noJour = mTabDonnéesMétéoBrutes(i).dateHeure.DayOfYear
                hre = mTabDonnéesMétéoBrutes(i).dateHeure.Hour
                noHre = hre
                ' Converted to the raw hour format for the message, so 11:00 appears as 1100 next
                ' to the Cipra day and hour.
                ConvertirHreFormatCipraAFichMétéoBrut(noHre)

                msg = Combine(gstrDossierAnnée, mTabStationsPourMÀJDonnéesMétéo(mNoStation).nomFichMétéoDownloadé) & vbCrLf & _
                    MÀJ_Msg1(gintLangue) & noAnnée & "," & noJour & "," & noHre & ",..." & vbCrLf & _
                    ResolveResString(MÀJ_Msg6(gintLangue), "|1", CStr(noJour), "|2", CStr(hre)) & " " & _
                    MÀJ_Msg5(gintLangue)
                ÉcrireTexteDansFichierLog(msg)
                ÉcrireSéparateurMsgDansFichierLog()
            End If
        Next i

        RemplirTableau = True
    End Function

    '-------------------------------------------------------------------
    'PROCÉDURE : RemplirTableauPrévMétéo
    'BUT       : Remplir le tableau mTabPrévMétéoBrutes à partir du fichier
    '               fichPrévMétéoBrut
    'VALEUR DE RETOUR : Retourne True ou False selon que la procédure a pu
    '                   être complétée avec succès ou non
    '-------------------------------------------------------------------
    Private Function RemplirTableauPrévMétéo() As Boolean

        ' Reads the raw forecast file into mTabPrévMétéoBrutes. After seven header lines, each
        ' line must have 9 commas, 10 valid fields and in-range date parts, and must be exactly
        ' one hour after the previous line. Times are shifted by the station's time zone; records
        ' before the current year are skipped, and the first record after it ends reading. A
        ' format error, a header that is too short, or an empty result for the year is logged and
        ' returns False.
        Dim i, nbEnr As Integer
        Dim an As Integer
        Dim mois As Integer
        Dim jr As Integer
        Dim hre As Integer
        Dim reponse As String = Nothing
        Dim débutAnnée As Date = Nothing
        Dim finAnnée As Date = Nothing
        Dim dateConvertie As Date = Nothing
        Dim datePrévMétéo As Date = Nothing
        Dim premièreDonnée As Boolean
        Dim erreurTrouvée As Boolean
        Dim ligneTexte As String
        Dim fuseauHoraire As Single
        Dim msg As String
        Dim donnéeAnnée As String = Nothing
        Dim donnéeMois As String = Nothing
        Dim donnéeJour As String = Nothing
        Dim donnéeHeure As String = Nothing

        mTabPrévMétéoBrutes = Nothing

        '-------------------------------------------------------------------
        'Trouver le fuseau horaire à appliquer
        '-------------------------------------------------------------------
        fuseauHoraire = mTabStationsPourMÀJPrévMétéo(mNoStation).fuseauHoraire

        '-------------------------------------------------------------------
        'Sauter les 7 lignes d'entête du fichier
        '-------------------------------------------------------------------
        On Error GoTo ErreurPréréquisPrévMétéo
        ' LineInput past the end of a file with fewer than seven lines raises an error, which the
        ' handler reports as a wrongly formatted file.
        For i = 1 To 7
            ligneTexte = LineInput(mNoFichPrévMétéoBrut)
        Next i
        On Error GoTo 0

        erreurTrouvée = False
        premièreDonnée = True
        i = 0
        ' Reads until the end of the file; each branch below keeps the line, skips it, or ends the
        ' loop.
        Do While Not EOF(mNoFichPrévMétéoBrut)
            ligneTexte = LineInput(mNoFichPrévMétéoBrut)

            '-------------------------------------------------------------------
            'Vérifier le nombre de virgules et chaque valeur de la ligne
            '-------------------------------------------------------------------
            If NbVirgulesDsLigne(ligneTexte) = 9 Then
                ' 9 commas and all 10 fields of the expected types are required before any field
                ' is converted.
                If NbDonnéesValidesDsLignePrévMétéo(ligneTexte) = NB_NORMAL_DE_DONNÉES_DS_UNE_LIGNE_PRÉV_MÉTÉO Then
                    ExtraitValeurDeLigne(ligneTexte, 1, donnéeAnnée)
                    ExtraitValeurDeLigne(ligneTexte, 2, donnéeMois)
                    ExtraitValeurDeLigne(ligneTexte, 3, donnéeJour)
                    ExtraitValeurDeLigne(ligneTexte, 4, donnéeHeure)

                    an = CInt(donnéeAnnée)
                    mois = CInt(donnéeMois)
                    jr = CInt(donnéeJour)
                    hre = CInt(donnéeHeure)
                    ' Year, month, day and hour are checked separately, so a day such as 31 is
                    ' accepted for any month.
                    If AnnéeValidePrévMétéo(an) And MoisValidePrévMétéo(mois) And _
                        JourValidePrévMétéo(jr) And HeureValidePrévMétéo(hre) Then

                        'Vérifier que les données se suivent d'heure en heure
                        If premièreDonnée Then
                            ' The first data line sets the expected time.
                            datePrévMétéo = New Date(an, mois, jr, hre, 0, 0)
                            premièreDonnée = False
                        Else
                            ' Each later line must equal the previous expected time plus one hour.
                            ' The check is made on the unshifted raw time, so a skipped or
                            ' repeated hour is a format error.
                            datePrévMétéo = datePrévMétéo.AddHours(1)
                            If an <> datePrévMétéo.Year Or _
                                mois <> datePrévMétéo.Month Or _
                                jr <> datePrévMétéo.Day Or _
                                hre <> datePrévMétéo.Hour Then
                                erreurTrouvée = True
                                Exit Do
                            End If
                        End If

                        'Convertir la date au format Cipra
                        ConvertirHreFormatFichPrévMétéoBrutACipra(datePrévMétéo, fuseauHoraire, dateConvertie)

                        'Ajouter un enregistrement au tableau si la donnée se trouve
                        'durant l'année courante
                        If dateConvertie.Year = ANNÉE_COURANTE Then
                            ' i counts only the records kept, so the array is dense from 0.
                            ReDim Preserve mTabPrévMétéoBrutes(i)

                            mTabPrévMétéoBrutes(i).dateHeure = dateConvertie

                            ExtraitValeurDeLigne(ligneTexte, 5, reponse)
                            mTabPrévMétéoBrutes(i).températureMoyAir = CSng(Val(reponse))
                            ExtraitValeurDeLigne(ligneTexte, 6, reponse)
                            mTabPrévMétéoBrutes(i).opacité = CSng(Val(reponse))
                            ExtraitValeurDeLigne(ligneTexte, 7, reponse)
                            mTabPrévMétéoBrutes(i).probPréc = CSng(Val(reponse))
                            ExtraitValeurDeLigne(ligneTexte, 8, reponse)
                            mTabPrévMétéoBrutes(i).précipitations = CSng(Val(reponse))
                            ExtraitValeurDeLigne(ligneTexte, 9, reponse)
                            mTabPrévMétéoBrutes(i).humiditéRelative = CSng(Val(reponse))
                            ' Field 10, the wind speed, is read through the constant that equals
                            ' the field count.
                            ExtraitValeurDeLigne(ligneTexte, NB_NORMAL_DE_DONNÉES_DS_UNE_LIGNE_PRÉV_MÉTÉO, reponse)
                            mTabPrévMétéoBrutes(i).vitesseVent = CSng(Val(reponse))

                            'Passer à l'enregistrement suivant
                            i = i + 1
                        Else
                            ' A shifted time before the current year is ignored, so the file may
                            ' begin in the previous year. A time after the current year stops
                            ' reading without any error.
                            If dateConvertie.Year < ANNÉE_COURANTE Then
                                'Donnée valide mais se trouvant avant l'année courante;
                                'passer à la ligne suivante
                            Else
                                'Arrêter la lecture
                                Exit Do
                            End If
                        End If
                    Else
                        ' Out-of-range date parts count as a format error, just like bad commas or
                        ' bad fields.
                        erreurTrouvée = True
                        Exit Do
                    End If
                Else
                    erreurTrouvée = True
                    Exit Do
                End If
            Else
                erreurTrouvée = True
                Exit Do
            End If
        Loop

        '-------------------------------------------------------------------
        'Inscrire le message d'erreur si une ligne invalide a été lue
        '-------------------------------------------------------------------
        If erreurTrouvée Then
            msg = Combine(gstrDossierAnnée, mTabStationsPourMÀJPrévMétéo(mNoStation).nomFichPrévMétéoDownloadé) & _
                vbCrLf & MSG_FICHIER_FORMAT_INCORRECT(gintLangue)
            ÉcrireTexteDansFichierLog(msg)
            ÉcrireSéparateurMsgDansFichierLog()
            RemplirTableauPrévMétéo = False
            Exit Function
        End If

        '-------------------------------------------------------------------
        'Vérifier qu'au moins une donnée sera transférée du fichier
        'fichPrévMétéoBrut dans fichPrévMétéoCipra
        '-------------------------------------------------------------------
        nbEnr = 0
        On Error Resume Next
        ' UBound on an array that is still Nothing raises an error; Resume Next skips the
        ' assignment, so nbEnr stays 0.
        nbEnr = UBound(mTabPrévMétéoBrutes) - LBound(mTabPrévMétéoBrutes) + 1
        On Error GoTo 0
        ' No record fell within the current year. The message gives the year's first and last
        ' days, taken from DatesDébutEtFinAnnée.
        If nbEnr = 0 Then
            DatesDébutEtFinAnnée(ANNÉE_COURANTE, débutAnnée, finAnnée)
            'Aucune donnée valide; en informer l'usager
            msg = Combine(gstrDossierAnnée, mTabStationsPourMÀJPrévMétéo(mNoStation).nomFichPrévMétéoDownloadé) & vbCrLf & _
                ResolveResString(MÀJ_Msg29(gintLangue), _
                    "|1", LaDateJourMoisAnnéeAuLong(débutAnnée), _
                    "|2", LaDateJourMoisAnnéeAuLong(finAnnée))
            ÉcrireTexteDansFichierLog(msg)
            ÉcrireSéparateurMsgDansFichierLog()
            RemplirTableauPrévMétéo = False
            Exit Function
        End If
        RemplirTableauPrévMétéo = True

        Exit Function

' Reached only from the loop that skips the header lines.
ErreurPréréquisPrévMétéo:
        msg = Combine(gstrDossierAnnée, mTabStationsPourMÀJPrévMétéo(mNoStation).nomFichPrévMétéoDownloadé) & _
            vbCrLf & MSG_FICHIER_FORMAT_INCORRECT(gintLangue)
        ÉcrireTexteDansFichierLog(msg)
        ÉcrireSéparateurMsgDansFichierLog()
        RemplirTableauPrévMétéo = False

    End Function

    '-------------------------------------------------------------------
    'PROCÉDURE : RemplirUneLigneDsTableau
    'BUT       : Remplir un enregistrement de mTabDonnéesMétéoBrutes
    '               avec les données de la ligne passée en argument
    '-------------------------------------------------------------------
    Private Sub RemplirUneLigneDsTableau(ByVal i As Integer, _
        ByVal ligne As String, ByVal indiceTabMétéoBrut As Integer)

        ' Copies one validated raw line into element indiceTabMétéoBrut, taking the line number
        ' and file position from index entry i. Callers have already checked the commas, field
        ' types, day and hour. Fields 5 to 21 map in order to the record's fields; fields 22 and
        ' 23 are not stored.
        Dim année, jour, heure, heureCipra As Integer
        Dim donnéeAnnée As String = Nothing
        Dim donnéeJour As String = Nothing
        Dim donnéeHeure As String = Nothing
        Dim resultat As String = Nothing

        '-------------------------------------------------------------------
        'Remplir l'enregistrement
        '-------------------------------------------------------------------
        mTabDonnéesMétéoBrutes(indiceTabMétéoBrut).noLigne = mIndexFichMétéoBrut(i).noLigne
        ' Marks the element as a real record, in contrast to the placeholders RemplirTableau
        ' inserts.
        mTabDonnéesMétéoBrutes(indiceTabMétéoBrut).donnéeManquante = False
        mTabDonnéesMétéoBrutes(indiceTabMétéoBrut).position = mIndexFichMétéoBrut(i).position
        ExtraitValeurDeLigne(ligne, 1, donnéeAnnée)
        ExtraitValeurDeLigne(ligne, 2, donnéeJour)
        ExtraitValeurDeLigne(ligne, 3, donnéeHeure)
        année = CInt(donnéeAnnée)
        jour = CInt(donnéeJour)
        heure = CInt(donnéeHeure)
        heureCipra = heure
        ConvertirHreFormatFichMétéoBrutACipra(heureCipra)
        ' The day of year becomes a date by adding day - 1 to 1 January. For example, day 60 is 29
        ' February in 2024 but 1 March in 2023.
        mTabDonnéesMétéoBrutes(indiceTabMétéoBrut).dateHeure = New Date(année, 1, 1, heureCipra, 0, 0).AddDays(jour - 1)

        ExtraitValeurDeLigne(ligne, 4, resultat)
        ' Field 4 was validated as a signed Short, so CInt converts it directly.
        mTabDonnéesMétéoBrutes(indiceTabMétéoBrut).codeStation = CInt(resultat)
        ExtraitValeurDeLigne(ligne, 5, resultat)
        mTabDonnéesMétéoBrutes(indiceTabMétéoBrut).températureMaxAir = CSng(Val(resultat))
        ExtraitValeurDeLigne(ligne, 6, resultat)
        mTabDonnéesMétéoBrutes(indiceTabMétéoBrut).températureMinAir = CSng(Val(resultat))
        ExtraitValeurDeLigne(ligne, 7, resultat)
        mTabDonnéesMétéoBrutes(indiceTabMétéoBrut).températureMoyAir = CSng(Val(resultat))
        ExtraitValeurDeLigne(ligne, 8, resultat)
        mTabDonnéesMétéoBrutes(indiceTabMétéoBrut).humiditéRelative = CSng(Val(resultat))
        ExtraitValeurDeLigne(ligne, 9, resultat)
        mTabDonnéesMétéoBrutes(indiceTabMétéoBrut).précipitations = CSng(Val(resultat))
        ExtraitValeurDeLigne(ligne, 10, resultat)
        ' Integer fields go through Val and then CInt. Their text was validated as a Short, so it
        ' contains no fraction.
        mTabDonnéesMétéoBrutes(indiceTabMétéoBrut).débutPluieHeureMinute = CInt(Val(resultat))
        ExtraitValeurDeLigne(ligne, 11, resultat)
        mTabDonnéesMétéoBrutes(indiceTabMétéoBrut).radiationSolaire = CSng(Val(resultat))
        ExtraitValeurDeLigne(ligne, 12, resultat)
        mTabDonnéesMétéoBrutes(indiceTabMétéoBrut).températureAir5cm = CSng(Val(resultat))
        ExtraitValeurDeLigne(ligne, 13, resultat)
        mTabDonnéesMétéoBrutes(indiceTabMétéoBrut).températureDuSol5cm = CSng(Val(resultat))
        ExtraitValeurDeLigne(ligne, 14, resultat)
        mTabDonnéesMétéoBrutes(indiceTabMétéoBrut).températureDuSol10cm = CSng(Val(resultat))
        ExtraitValeurDeLigne(ligne, 15, resultat)
        mTabDonnéesMétéoBrutes(indiceTabMétéoBrut).températureDuSol20cm = CSng(Val(resultat))
        ExtraitValeurDeLigne(ligne, 16, resultat)
        mTabDonnéesMétéoBrutes(indiceTabMétéoBrut).températureDuSol50cm = CSng(Val(resultat))
        ExtraitValeurDeLigne(ligne, 17, resultat)
        mTabDonnéesMétéoBrutes(indiceTabMétéoBrut).vitesseVent = CSng(Val(resultat))
        ExtraitValeurDeLigne(ligne, 18, resultat)
        mTabDonnéesMétéoBrutes(indiceTabMétéoBrut).directionVent = CSng(Val(resultat))
        ExtraitValeurDeLigne(ligne, 19, resultat)
        mTabDonnéesMétéoBrutes(indiceTabMétéoBrut).pressionAtmos = CSng(Val(resultat))
        ExtraitValeurDeLigne(ligne, 20, resultat)
        mTabDonnéesMétéoBrutes(indiceTabMétéoBrut).mouillureFeuillageIndiceRelatif = CSng(Val(resultat))
        ExtraitValeurDeLigne(ligne, 21, resultat)
        mTabDonnéesMétéoBrutes(indiceTabMétéoBrut).mouillureFeuillageNbMinAuDessusSeuil = CInt(Val(resultat))

    End Sub

    '-------------------------------------------------------------------
    'PROCÉDURE : TransférerTableauDsFichCipra
    'BUT       : Transférer le contenu du tableau mTabDonnéesMétéoBrutes
    '               dans le fichier fichMétéoCipra, créer l'entête s'il
    '               s'agit d'un nouveau fichier et mettre à jour la date
    '               de fin dans l'entête
    '-------------------------------------------------------------------
    Private Sub TransférerTableauDsFichCipra()
        ' Writes mTabDonnéesMétéoBrutes to the Cipra observation file. A new file first gets a
        ' header in record 1 built from the first element; an existing file is positioned after
        ' its last record. All elements are then written in sequence. Finally, the header's end
        ' date is set to the last element's time, which ChercheProchaineDonnée reads on the next
        ' run.
        Dim enrFichier As ModuleGénéral.enrFichMétéoCipra = Nothing
        Dim enrEntête As ModuleGénéral.enrEntêteFichMétéoCipra = Nothing
        Dim i As Integer
        Dim numEnr As Integer
        ' Boxed header, used at the end to read record 1 back with FileGet.
        Dim objEntête As System.ValueType = enrEntête

        '-------------------------------------------------------------------
        'Créer l'entête s'il s'agit d'un nouveau fichier; autrement, se
        'positionner à la fin du fichier
        '-------------------------------------------------------------------
        If mblnFichCipVide Then
            ' A new header takes its year, start time and station code from the first element.
            enrEntête.laSignature = "CIPRA"
            enrEntête.typeDonnées = "M"
            enrEntête.versionFichier = ModuleFichierCip.gVERSION_FICHIER_CIP
            enrEntête.année = CShort(mTabDonnéesMétéoBrutes(LBound(mTabDonnéesMétéoBrutes)).dateHeure.Year)
            enrEntête.dateHeureDébut = mTabDonnéesMétéoBrutes(LBound(mTabDonnéesMétéoBrutes)).dateHeure
            enrEntête.codeStation = CShort(mTabDonnéesMétéoBrutes(LBound(mTabDonnéesMétéoBrutes)).codeStation)

            'Écrire le bloc d'entête
            FilePut(mNoFichMétéoCipra, enrEntête, 1)
        Else
            ' The number of whole records in the file comes from its length divided by the record
            ' length. Seeking to that number plus one places the next write right after the last
            ' record.
            numEnr = CInt(LOF(mNoFichMétéoCipra) \ Len(enrFichier))
            Seek(mNoFichMétéoCipra, numEnr + 1)
        End If

        '-------------------------------------------------------------------
        'Écrire les données météo à la fin du fichier fichMétéoCipra
        '-------------------------------------------------------------------
        For i = LBound(mTabDonnéesMétéoBrutes) To UBound(mTabDonnéesMétéoBrutes)
            ' Placeholders filled by PatcherLignesVides are written exactly like real records.
            enrFichier.dateHeure = mTabDonnéesMétéoBrutes(i).dateHeure
            enrFichier.températureMaxAir = mTabDonnéesMétéoBrutes(i).températureMaxAir
            enrFichier.températureMinAir = mTabDonnéesMétéoBrutes(i).températureMinAir
            enrFichier.températureMoyAir = mTabDonnéesMétéoBrutes(i).températureMoyAir
            enrFichier.humiditéRelative = mTabDonnéesMétéoBrutes(i).humiditéRelative
            enrFichier.précipitations = mTabDonnéesMétéoBrutes(i).précipitations
            enrFichier.débutPluieHeureMinute = CShort(mTabDonnéesMétéoBrutes(i).débutPluieHeureMinute)
            enrFichier.radiationSolaire = mTabDonnéesMétéoBrutes(i).radiationSolaire
            enrFichier.températureAir5cm = mTabDonnéesMétéoBrutes(i).températureAir5cm
            enrFichier.températureDuSol5cm = mTabDonnéesMétéoBrutes(i).températureDuSol5cm
            enrFichier.températureDuSol10cm = mTabDonnéesMétéoBrutes(i).températureDuSol10cm
            enrFichier.températureDuSol20cm = mTabDonnéesMétéoBrutes(i).températureDuSol20cm
            enrFichier.températureDuSol50cm = mTabDonnéesMétéoBrutes(i).températureDuSol50cm
            enrFichier.vitesseVent = mTabDonnéesMétéoBrutes(i).vitesseVent
            enrFichier.directionVent = mTabDonnéesMétéoBrutes(i).directionVent
            enrFichier.pressionAtmos = mTabDonnéesMétéoBrutes(i).pressionAtmos
            enrFichier.mouillureFeuillageIndiceRelatif = mTabDonnéesMétéoBrutes(i).mouillureFeuillageIndiceRelatif
            enrFichier.mouillureFeuillageNbMinAuDessusSeuil = CShort(mTabDonnéesMétéoBrutes(i).mouillureFeuillageNbMinAuDessusSeuil)
            ' The two reserved fields are filled with the sensor-absent code.
            enrFichier.réservé1 = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
            enrFichier.réservé2 = gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT
            ' Record number -1 writes at the current position, which advances after each write.
            ' For a new file, the first write goes to record 2, right after the header.
            FilePut(mNoFichMétéoCipra, enrFichier, -1)
        Next i

        '-------------------------------------------------------------------
        'Modifier le champ dateHeureFin dans le bloc d'entête
        '-------------------------------------------------------------------
        FileGet(mNoFichMétéoCipra, objEntête, 1)
        ' The header is read back so that only its end date changes, for new and existing files
        ' alike.
        enrEntête = CType(objEntête, ModuleGénéral.enrEntêteFichMétéoCipra)
        enrEntête.dateHeureFin = mTabDonnéesMétéoBrutes(UBound(mTabDonnéesMétéoBrutes)).dateHeure
        FilePut(mNoFichMétéoCipra, enrEntête, 1)
    End Sub

    '-------------------------------------------------------------------
    'PROCÉDURE : TransférerTableauPrévMétéoDsFichCipra
    'BUT       : Transférer le contenu du tableau mTabPrévMétéoBrutes
    '               dans le fichier fichPrévMétéoCipra et créer l'entête
    '-------------------------------------------------------------------
    Private Sub TransférerTableauPrévMétéoDsFichCipra()

        ' Writes mTabPrévMétéoBrutes to the Cipra forecast file. Record 1 gets a header of type P
        ' with the first and last record times, followed by one record per forecast hour from the
        ' current position. Maximum, minimum and mean air temperature all receive the forecast
        ' mean, and opacity is converted into a cloud cover percentage.
        Dim i As Integer
        Dim entête As ModuleGénéral.enrEntêteFichPrévMétéoCipra = Nothing
        Dim enrFichier As ModuleGénéral.enrFichPrévMétéoCipra = Nothing
        Dim opacité As Single
        Dim CouverturePossible As Single

        With entête
            'Créer l'enregistrement de l'entête
            .laSignature = "CIPRA"
            .typeDonnées = "P"
            .versionFichier = ModuleFichierPrv.gVERSION_FICHIER_PRV
            .année = CShort(mTabPrévMétéoBrutes(LBound(mTabPrévMétéoBrutes)).dateHeure.Year)
            .dateHeureDébut = mTabPrévMétéoBrutes(LBound(mTabPrévMétéoBrutes)).dateHeure
            ' Start and end come from the first and last elements. RemplirTableauPrévMétéo ensures
            ' there is at least one element and that the hours are consecutive.
            .dateHeureFin = mTabPrévMétéoBrutes(UBound(mTabPrévMétéoBrutes)).dateHeure
        End With

        'Écrire le bloc d'entête
        FilePut(mNoFichPrévMétéoCipra, entête, 1)

        'Écrire les données de la prévision météo au fichier fichPrévMétéoCipra
        For i = LBound(mTabPrévMétéoBrutes) To UBound(mTabPrévMétéoBrutes)
            enrFichier.dateHeure = mTabPrévMétéoBrutes(i).dateHeure
            enrFichier.humiditéRelative = mTabPrévMétéoBrutes(i).humiditéRelative
            enrFichier.températureMaxAir = mTabPrévMétéoBrutes(i).températureMoyAir
            enrFichier.températureMinAir = mTabPrévMétéoBrutes(i).températureMoyAir
            enrFichier.températureMoyAir = mTabPrévMétéoBrutes(i).températureMoyAir
            enrFichier.vitesseVent = mTabPrévMétéoBrutes(i).vitesseVent
            enrFichier.précipitations = mTabPrévMétéoBrutes(i).précipitations
            opacité = mTabPrévMétéoBrutes(i).opacité

            'Convertir l'opacité en couverture possible, en %
            If opacité = OPACITÉ_MAX Then
                ' Opacity equal to OPACITÉ_MAX gives no possible coverage, and therefore full
                ' cloud cover.
                CouverturePossible = 0
            Else
                ' Possible coverage is (10.0302 - 0.0277 × opacity^2.5)^2. Opacity 4 gives
                ' (10.0302 - 0.8864)^2 ≈ 83.61, so cloud cover is about 16.39. Opacity 9 gives
                ' (10.0302 - 6.7311)^2 ≈ 10.88, so cloud cover is about 89.12.
                CouverturePossible = CSng((10.0302 - (0.0277 * ((mTabPrévMétéoBrutes(i).opacité) ^ 2.5))) ^ 2)
            End If
            ' Clamped to 0-100. Opacity 0 gives 10.0302^2 ≈ 100.60, which is clamped to 100, so
            ' cloud cover is 0.
            If CouverturePossible > 100 Then
                CouverturePossible = 100
            ElseIf CouverturePossible < 0 Then
                CouverturePossible = 0
            End If

            'La couverture nuageuse est le complément de la couverture possible
            enrFichier.couvertureNuageuse = 100 - CouverturePossible
            enrFichier.probPréc = mTabPrévMétéoBrutes(i).probPréc
            FilePut(mNoFichPrévMétéoCipra, enrFichier, -1)
        Next

    End Sub

    '-------------------------------------------------------------------
    'PROCÉDURE : VérifierValeursPrévMétéo
    'BUT       : Vérifier la validité des valeurs de la prévision météo
    '               telles que lues dans le fichier fichPrévMétéoBrut
    'VALEUR DE RETOUR :   False si une valeur de la prévision météo est
    '                       invalide, True autrement
    '-------------------------------------------------------------------
    Private Function VérifierValeursPrévMétéo() As Boolean
        ' Checks the six forecast fields of every record against their limits and stops at the
        ' first record with any invalid value. It then logs one message for the whole file and
        ' returns False, and MainValidationFichPrévMétéo writes nothing. All six tests run on a
        ' record before the decision is made.
        Dim i As Integer
        Dim erreur As Boolean = False
        Dim msg As String

        ' Runs only after RemplirTableauPrévMétéo has returned True, so the array holds at least
        ' one element.
        For i = LBound(mTabPrévMétéoBrutes) To UBound(mTabPrévMétéoBrutes)
            With mTabPrévMétéoBrutes(i)
                'Vérifier que la température moyenne de l'air soit valide
                If EstValideTempératureAir(.températureMoyAir) = False Then erreur = True
                'Vérifier que l'opacité soit valide
                If EstValideOpacité(.opacité) = False Then erreur = True
                'Vérifier que la probabilité de précipitations soit valide
                If EstValideProbPrécipitations(.probPréc) = False Then erreur = True
                'Vérifier que la quantité de pluie soit valide
                If EstValidePrécipitations(.précipitations) = False Then erreur = True
                'Vérifier que l'humidité relative soit valide
                If EstValideHumiditéRelative(.humiditéRelative) = False Then erreur = True
                'Vérifier que la vitesse du vent soit valide
                If EstValideVitesseVent(.vitesseVent) = False Then erreur = True

                'En cas d'erreur, sortir de la procédure
                If erreur = True Then
                    ' The message names the raw file but not the record or the field that failed.
                    msg = Combine(gstrDossierAnnée, mTabStationsPourMÀJPrévMétéo(mNoStation).nomFichPrévMétéoDownloadé) & _
                        vbCrLf & MÀJ_Msg15(gintLangue)
                    ÉcrireTexteDansFichierLog(msg)
                    ÉcrireSéparateurMsgDansFichierLog()
                    VérifierValeursPrévMétéo = False
                    Exit Function
                End If
            End With
        Next

        VérifierValeursPrévMétéo = True

    End Function

End Module
