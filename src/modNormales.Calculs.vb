' Turns per-site seasonal normals into daily and hourly series over a date-time window, and finds
' the site nearest a given point. Each daily normal is a degree-4 polynomial in the day of the
' year, using the coefficient record picked by site number from tabCoefficientsNormales. The
' hourly routines fetch daily values and hand each day to the weather-calculation class, which
' returns a 24-hour block. Temperature and humidity also need sunrise, sunset and day length from
' the sun class. The blocks are concatenated, and the hours before the start hour and after the
' end hour are then cut off. Temperature and humidity need the day before and the day after each
' requested day, so they ask for a daily series padded by one day at each end.
Option Strict Off
Option Explicit On
Imports AAC_CalculsMétéo3.clsLeverCoucherSoleil
Imports AAC_CalculsMétéo3.clsCalculsMétéo
Partial Module modNormales
#Region "Déclarations"
    ''' <summary>
    ''' Per-site record holding the site's coordinates in degrees, which the nearest-site search
    ''' reads. For each of maximum temperature, minimum temperature and precipitation it holds
    ''' coefficients A to E, applied as A + B·d + C·d² + D·d³ + E·d⁴, where d is the day of the
    ''' year.
    ''' </summary>
    Private Structure typeCoefficientsNormales
        Dim latitude As Single
        Dim longitude As Single
        Dim tMaxA As Single
        Dim tMaxB As Single
        Dim tMaxC As Single
        Dim tMaxD As Single
        Dim tMaxE As Single
        Dim tMinA As Single
        Dim tMinB As Single
        Dim tMinC As Single
        Dim tMinD As Single
        Dim tMinE As Single
        Dim précA As Single
        Dim précB As Single
        Dim précC As Single
        Dim précD As Single
        Dim précE As Single
        Dim sTMaxA As Single
        Dim sTMaxB As Single
        Dim sTMaxC As Single
        Dim sTMaxD As Single
        Dim sTMaxE As Single
        Dim sTMaxF As Single
        Dim sTMinA As Single
        Dim sTMinB As Single
        Dim sTMinC As Single
        Dim sTMinD As Single
        Dim sTMinE As Single
        Dim sTMinF As Single
    End Structure

#End Region

    ''' <summary>
    ''' Fills tabNormalesHoraires with one relative-humidity normal per hour, from the start hour of
    ''' dateHeureDébut through the end hour of dateHeureFin inclusive. Each day's block is built
    ''' from that day's maximum and minimum, the minimums of the days on either side, and the sunset
    ''' air temperature of that day and of the day before.
    ''' </summary>
    Public Sub NormalesHorairesHumRel( _
            ByVal noSite As Integer, _
            ByVal latitude As Single, ByVal longitude As Single, _
            ByVal fuseauHoraire As Single, _
            ByVal dateHeureDébut As Date, ByVal dateHeureFin As Date, _
            ByRef tabNormalesHoraires() As Single _
            )
        Dim soleilCoucheLeverSoleil As _
            AAC_CalculsMétéo3.clsLeverCoucherSoleil
        Dim calculsMétéo As AAC_CalculsMétéo3.clsCalculsMétéo
        Dim heureSoleilLeve As Single, heureSoleilCouche As Single, tempAirCoucherSoleil As Single
        Dim heureCoucherSoleilCourant As Single, duréeJourCourant As Single
        Dim tempAirCoucherSoleilPrécédent As Single
        Dim tempMax() As Single, tempMin() As Single
        Dim dateJ As Date
        Dim dateD As Date, dateF As Date, dateU As Date
        Dim tabHumRel() As Single, tableau As System.Array
        Dim tabNormalesQuot() As Single
        Dim idxNJour As Integer, idxNHeure As Integer, idxNQuotidien As Integer
        Dim noHeure1 As Integer, noHeure2 As Integer
        Dim j As Integer

        ' The ByRef output array is reset so that each conversion call starts from Nothing rather
        ' than from an earlier array.
        tableau = Nothing ' 07/01/2015
        ' Times are dropped so the day counts and the day-of-year values depend only on the
        ' calendar dates.
        dateD = New Date(dateHeureDébut.Year, dateHeureDébut.Month, dateHeureDébut.Day)
        dateF = New Date(dateHeureFin.Year, dateHeureFin.Month, dateHeureFin.Day)
        ' dateJ is the day before the window and dateU the day after. The daily arrays therefore
        ' hold the number of days plus 2 values, and index 0 is the day before the start.
        dateJ = DateAdd("d", -1, dateD)
        dateU = DateAdd("d", 1, dateF)
        ' Récupère les normales de tempMax et tempMin du jour précédent au jour suivant.
        Call NormalesQuotTMax(noSite, dateJ, dateU, tempMax)
        Call NormalesQuotTMin(noSite, dateJ, dateU, tempMin)

        soleilCoucheLeverSoleil = New AAC_CalculsMétéo3.clsLeverCoucherSoleilClass
        calculsMétéo = New AAC_CalculsMétéo3.clsCalculsMétéoClass
        ' Crée un tableau qui va contenir les normales horaires pour les jours concernés.
        ReDim tabNormalesQuot((DateDiff("d", dateD, dateF) + 1) * 24 - 1)
        idxNQuotidien = LBound(tabNormalesQuot)

        ' The sun times and sunset temperature are computed first for the day before the window,
        ' so the first loop pass already has a previous-evening value.
        idxNJour = LBound(tempMax)
        ' Only the sun calls are trapped. Errors raised elsewhere propagate without going through
        ' E_Paramètres.
        On Error GoTo E_Paramètres
        soleilCoucheLeverSoleil.LeverEtCoucherSoleil( _
            dateJ.DayOfYear, _
            latitude, longitude, fuseauHoraire, _
            heureSoleilCouche, heureSoleilLeve, _
            heureCoucherSoleilCourant, duréeJourCourant _
            )
        On Error GoTo 0
        tempAirCoucherSoleil = calculsMétéo.TempératureAirCoucherSoleil(tempMax(idxNJour), tempMin(idxNJour), heureSoleilCouche, heureSoleilLeve, duréeJourCourant)
        ' Only the interior indices are walked, which are exactly the requested days. This keeps
        ' idxNJour - 1 and idxNJour + 1 inside the padded arrays.
        For idxNJour = LBound(tempMax) + 1 To UBound(tempMax) - 1
            ' dateJ is advanced before the sun call, so the sun times always describe the same day
            ' as tempMax(idxNJour).
            dateJ = DateAdd("d", 1, dateJ)
            ' Yesterday's sunset temperature is saved before it is overwritten with today's.
            tempAirCoucherSoleilPrécédent = tempAirCoucherSoleil
            On Error GoTo E_Paramètres
            soleilCoucheLeverSoleil.LeverEtCoucherSoleil( _
                dateJ.DayOfYear, _
                latitude, longitude, fuseauHoraire, _
                heureSoleilCouche, heureSoleilLeve, _
                heureCoucherSoleilCourant, duréeJourCourant _
                )
            On Error GoTo 0
            tempAirCoucherSoleil = calculsMétéo.TempératureAirCoucherSoleil(tempMax(idxNJour), tempMin(idxNJour), heureSoleilCouche, heureSoleilLeve, duréeJourCourant)
            ' Calcul des valeurs horaires d'une journée et les copier dans le tableau des normales.
            ' La fonction "ConvertirQuotidienHoraire...(...) crée un tableau horaire.
            Call calculsMétéo.ConvertirQuotidienHoraireHumiditéRelative( _
                tempMax(idxNJour), tempMin(idxNJour), tempMin(idxNJour - 1), tempMin(idxNJour + 1), _
                tempAirCoucherSoleil, tempAirCoucherSoleilPrécédent, _
                heureSoleilCouche, heureSoleilLeve, duréeJourCourant, _
                tableau)
            ' The returned System.Array is assigned to a Single array, which works because Option
            ' Strict is Off. The buffer only has room for 24 values per day, so the returned block
            ' must hold 24 entries.
            tabHumRel = tableau
            For j = LBound(tabHumRel) To UBound(tabHumRel)
                tabNormalesQuot(idxNQuotidien) = tabHumRel(j)
                idxNQuotidien = idxNQuotidien + 1
            Next
            tabHumRel = Nothing
            tableau = Nothing ' 07/01/2015
        Next

        soleilCoucheLeverSoleil = Nothing
        calculsMétéo = Nothing

        ' Sélectionne uniquement les valeurs demandées.
        noHeure1 = LBound(tabNormalesQuot) + dateHeureDébut.Hour
        ' Trims the leading and trailing hours. Example: over two days from 06h to 18h, noHeure1 =
        ' 6 and noHeure2 = 47 − (23 − 18) = 42, which gives 37 hourly values.
        noHeure2 = UBound(tabNormalesQuot) - (23 - dateHeureFin.Hour)
        ReDim tabNormalesHoraires(noHeure2 - noHeure1 + 1 - 1)
        idxNHeure = LBound(tabNormalesHoraires)
        For idxNJour = noHeure1 To noHeure2
            tabNormalesHoraires(idxNHeure) = tabNormalesQuot(idxNJour)
            idxNHeure = idxNHeure + 1
        Next

        Exit Sub
' Releases both calculation objects and re-raises the trapped error with its number, so the caller
' still sees the failure.
E_Paramètres:
        soleilCoucheLeverSoleil = Nothing
        calculsMétéo = Nothing
        Err.Raise(Err.Number)
    End Sub

    ''' <summary>
    ''' Same hour-window logic as the humidity routine, but for precipitation. Each day's hourly
    ''' block depends only on that day's daily normal, so no sun times or neighbouring days are
    ''' needed.
    ''' </summary>
    Public Sub NormalesHorairesPrécip( _
            ByVal noSite As Integer, _
            ByVal dateHeureDébut As Date, ByVal dateHeureFin As Date, _
            ByRef tabNormalesHoraires() As Single _
            )
        Dim calculsMétéo As AAC_CalculsMétéo3.clsCalculsMétéo
        Dim dateD As Date, dateF As Date
        Dim tabPrécip() As Single, tableau As System.Array
        Dim tabNormalesQuot() As Single
        Dim idxNJour As Integer, idxNHeure As Integer, idxNQuotidien As Integer
        Dim noHeure1 As Integer, noHeure2 As Integer
        Dim j As Integer

        tableau = Nothing ' 07/01/2015
        dateD = New Date(dateHeureDébut.Year, dateHeureDébut.Month, dateHeureDébut.Day)
        dateF = New Date(dateHeureFin.Year, dateHeureFin.Month, dateHeureFin.Day)
        ' Récupère les normales quotidiennes de précipitations.
        Dim tabPrécipQuot() As Single = Nothing
        ' No padding days are needed, so the daily series covers exactly dateD to dateF.
        Call NormalesQuotPrécip(noSite, dateD, dateF, tabPrécipQuot)

        calculsMétéo = New AAC_CalculsMétéo3.clsCalculsMétéoClass
        ' Crée un tableau qui va contenir les normales horaires pour les jours concernés.
        ReDim tabNormalesQuot((DateDiff("d", dateD, dateF) + 1) * 24 - 1)
        idxNQuotidien = LBound(tabNormalesQuot)
        ' Crée un tableau des normales horaires.
        For idxNJour = LBound(tabPrécipQuot) To UBound(tabPrécipQuot)
            Call calculsMétéo.ConvertirQuotidienHorairePrécipitations(tabPrécipQuot(idxNJour), tableau)
            tabPrécip = tableau ' 07/01/2015
            For j = LBound(tabPrécip) To UBound(tabPrécip)
                tabNormalesQuot(idxNQuotidien) = tabPrécip(j)
                idxNQuotidien = idxNQuotidien + 1
            Next
            tabPrécip = Nothing
            tableau = Nothing ' 07/01/2015
        Next

        calculsMétéo = Nothing

        ' Sélectionne uniquement les valeurs demandées.
        noHeure1 = LBound(tabNormalesQuot) + dateHeureDébut.Hour
        noHeure2 = UBound(tabNormalesQuot) - (23 - dateHeureFin.Hour)
        ReDim tabNormalesHoraires(noHeure2 - noHeure1 + 1 - 1)
        idxNHeure = LBound(tabNormalesHoraires)
        For idxNJour = noHeure1 To noHeure2
            tabNormalesHoraires(idxNHeure) = tabNormalesQuot(idxNJour)
            idxNHeure = idxNHeure + 1
        Next
    End Sub

    ''' <summary>
    ''' Produces three parallel hourly series for the same window: maximum, minimum and mean air
    ''' temperature. The day loop is the same as in the humidity routine, except that the converter
    ''' receives the next day's minimum but not the previous day's.
    ''' </summary>
    Public Sub NormalesHorairesTMaxTMinTMoy( _
            ByVal noSite As Integer, _
            ByVal latitude As Single, ByVal longitude As Single, _
            ByVal fuseauHoraire As Single, _
            ByVal dateHeureDébut As Date, ByVal dateHeureFin As Date, _
            ByRef tabNormalesHorairesTempMax() As Single, _
            ByRef tabNormalesHorairesTempMin() As Single, _
            ByRef tabNormalesHorairesTempMoy() As Single _
            )
        Dim soleilCoucheLeverSoleil As _
            AAC_CalculsMétéo3.clsLeverCoucherSoleil
        Dim calculsMétéo As AAC_CalculsMétéo3.clsCalculsMétéo
        Dim heureSoleilLeve As Single, heureSoleilCouche As Single, tempAirCoucherSoleil As Single
        Dim heureCoucherSoleilCourant As Single, duréeJourCourant As Single
        Dim tempAirCoucherSoleilPrécédent As Single
        Dim dateJ As Date
        Dim dateD As Date, dateF As Date, dateU As Date
        Dim tabTempAirMax() As Single, tabTempAirMin() As Single, tabTempAirMoy() As Single, tableau1 As System.Array, tableau2 As System.Array, tableau3 As System.Array
        Dim tabNormalesQuotTMax() As Single, tabNormalesQuotTMin() As Single, tabNormalesQuotTMoy() As Single

        Dim nbVals As Integer, idxNJour As Integer, idxNHeure As Integer, idxNQuotidien As Integer
        Dim noHeure1 As Integer, noHeure2 As Integer
        Dim j As Integer

        tableau1 = Nothing : tableau2 = Nothing : tableau3 = Nothing ' 08/03/2015
        dateD = New Date(dateHeureDébut.Year, dateHeureDébut.Month, dateHeureDébut.Day)
        dateF = New Date(dateHeureFin.Year, dateHeureFin.Month, dateHeureFin.Day)
        dateJ = DateAdd("d", -1, dateD)
        dateU = DateAdd("d", 1, dateF)
        ' Récupère les normales de tempMax et tempMin du jour précédent au jour suivant.
        Dim tabTMax() As Single = Nothing : Dim tabTMin() As Single = Nothing
        Call NormalesQuotTMax(noSite, dateJ, dateU, tabTMax)
        Call NormalesQuotTMin(noSite, dateJ, dateU, tabTMin)

        soleilCoucheLeverSoleil = New AAC_CalculsMétéo3.clsLeverCoucherSoleilClass
        calculsMétéo = New AAC_CalculsMétéo3.clsCalculsMétéoClass
        ' Crée un tableau qui va contenir les normales horaires pour les jours concernés.
        nbVals = (DateDiff("d", dateD, dateF) + 1) * 24
        ReDim tabNormalesQuotTMax(nbVals - 1)
        ReDim tabNormalesQuotTMin(nbVals - 1)
        ReDim tabNormalesQuotTMoy(nbVals - 1)
        idxNQuotidien = LBound(tabNormalesQuotTMax)

        idxNJour = LBound(tabTMax)
        On Error GoTo E_Paramètres
        soleilCoucheLeverSoleil.LeverEtCoucherSoleil( _
            dateJ.DayOfYear, _
            latitude, longitude, fuseauHoraire, _
            heureSoleilCouche, heureSoleilLeve, _
            heureCoucherSoleilCourant, duréeJourCourant _
            )
        On Error GoTo 0
        ' Sunset temperature for the day before the window, used as the previous-evening value on
        ' the first loop pass.
        tempAirCoucherSoleil = calculsMétéo.TempératureAirCoucherSoleil(tabTMax(idxNJour), tabTMin(idxNJour), heureSoleilCouche, heureSoleilLeve, duréeJourCourant)
        For idxNJour = LBound(tabTMax) + 1 To UBound(tabTMax) - 1
            dateJ = DateAdd("d", 1, dateJ)
            tempAirCoucherSoleilPrécédent = tempAirCoucherSoleil
            On Error GoTo E_Paramètres
            soleilCoucheLeverSoleil.LeverEtCoucherSoleil( _
                dateJ.DayOfYear, _
                latitude, longitude, fuseauHoraire, _
                heureSoleilCouche, heureSoleilLeve, _
                heureCoucherSoleilCourant, duréeJourCourant _
                )
            On Error GoTo 0
            tempAirCoucherSoleil = calculsMétéo.TempératureAirCoucherSoleil(tabTMax(idxNJour), tabTMin(idxNJour), heureSoleilCouche, heureSoleilLeve, duréeJourCourant)
            ' Calcul des valeurs horaires d'une journée et les copier dans le tableau des normales.
            ' La fonction "ConvertirQuotidienHoraire...(...) crée un tableau horaire.
            Call calculsMétéo.ConvertirQuotidienHoraireTempératureAir( _
                tabTMax(idxNJour), tabTMin(idxNJour), tabTMin(idxNJour + 1), _
                tempAirCoucherSoleil, tempAirCoucherSoleilPrécédent, _
                heureSoleilCouche, heureSoleilLeve, duréeJourCourant, _
                tableau1, tableau2, tableau3)
            ' The three returned arrays are the maximum, minimum and mean blocks for the day.
            tabTempAirMax = tableau1 : tabTempAirMin = tableau2 : tabTempAirMoy = tableau3
            ' The bounds are taken from the maximum block alone, so the minimum and mean blocks
            ' must have at least as many entries.
            For j = LBound(tabTempAirMax) To UBound(tabTempAirMax)
                tabNormalesQuotTMax(idxNQuotidien) = tabTempAirMax(j)
                tabNormalesQuotTMin(idxNQuotidien) = tabTempAirMin(j)
                tabNormalesQuotTMoy(idxNQuotidien) = tabTempAirMoy(j)
                idxNQuotidien = idxNQuotidien + 1
            Next
            tabTempAirMax = Nothing : tabTempAirMin = Nothing : tabTempAirMoy = Nothing
            tableau1 = Nothing : tableau2 = Nothing : tableau3 = Nothing ' 08/03/2015
        Next

        soleilCoucheLeverSoleil = Nothing
        calculsMétéo = Nothing

        ' Sélectionne uniquement les valeurs demandées.
        noHeure1 = LBound(tabNormalesQuotTMax) + dateHeureDébut.Hour
        noHeure2 = UBound(tabNormalesQuotTMax) - (23 - dateHeureFin.Hour)
        ' Example: a single day from 00h to 23h gives noHeure1 = 0 and noHeure2 = 23, so nbVals =
        ' 24.
        nbVals = (noHeure2 - noHeure1) + 1
        ReDim tabNormalesHorairesTempMax(nbVals - 1)
        ReDim tabNormalesHorairesTempMin(nbVals - 1)
        ReDim tabNormalesHorairesTempMoy(nbVals - 1)
        idxNHeure = LBound(tabNormalesHorairesTempMax)
        For idxNJour = noHeure1 To noHeure2
            tabNormalesHorairesTempMax(idxNHeure) = tabNormalesQuotTMax(idxNJour)
            tabNormalesHorairesTempMin(idxNHeure) = tabNormalesQuotTMin(idxNJour)
            tabNormalesHorairesTempMoy(idxNHeure) = tabNormalesQuotTMoy(idxNJour)
            idxNHeure = idxNHeure + 1
        Next

        Exit Sub
E_Paramètres:
        soleilCoucheLeverSoleil = Nothing
        calculsMétéo = Nothing
        Err.Raise(Err.Number)
    End Sub

    ''' <summary>
    ''' Fills tableau with one daily precipitation normal for each date from dateDébut through
    ''' dateFin inclusive. Equal dates give a single value.
    ''' </summary>
    Public Sub NormalesQuotPrécip( _
        ByVal noSite As Integer, _
        ByVal dateDébut As Date, ByVal dateFin As Date, _
        ByRef tableau() As Single)
        Dim jourAnnée As Integer
        Dim idxBoucle As Integer
        Dim dateCible As Date
        ' Dimensionner le tableau.
        ReDim tableau(DateDiff("d", dateDébut, dateFin))
        ' Calculer la prévision selon un polynôme de degrés 4.
        dateCible = dateDébut
        ' dateCible advances one day per slot, so slot i holds the value for dateDébut plus i
        ' days. The day of the year restarts at 1 after December 31.
        For idxBoucle = LBound(tableau) To UBound(tableau)
            ' The day of the year runs from 1 to 365, or to 366 in a leap year. The same calendar
            ' date can therefore fall on a different d after February.
            jourAnnée = dateCible.DayOfYear
            With tabCoefficientsNormales(noSite)
                ' Horner form of A + B·d + C·d² + D·d³ + E·d⁴. For January 1, d = 1, so the value
                ' is A + B + C + D + E.
                tableau(idxBoucle) = ( _
                    ( _
                    (.précE * jourAnnée + .précD) * jourAnnée + .précC) * jourAnnée + .précB _
                    ) * jourAnnée + .précA
            End With
            dateCible = DateAdd("d", 1, dateCible)
        Next
    End Sub

    ''' <summary>
    ''' Same as the precipitation routine, but uses the tMax coefficients. The hourly routines call
    ''' it with a range padded by one day at each end.
    ''' </summary>
    Public Sub NormalesQuotTMax( _
        ByVal noSite As Integer, _
        ByVal dateDébut As Date, ByVal dateFin As Date, _
        ByRef tableau() As Single)
        Dim jourAnnée As Integer
        Dim idxBoucle As Integer
        Dim dateCible As Date
        ' Dimensionner le tableau.
        ReDim tableau(DateDiff("d", dateDébut, dateFin))
        ' Calculer la prévision selon un polynôme de degrés 4.
        dateCible = dateDébut
        For idxBoucle = LBound(tableau) To UBound(tableau)
            jourAnnée = dateCible.DayOfYear
            ' Evaluated in Horner form, like the precipitation polynomial, with the tMax
            ' coefficients.
            With tabCoefficientsNormales(noSite)
                tableau(idxBoucle) = ( _
                    ( _
                    (.tMaxE * jourAnnée + .tMaxD) * jourAnnée + .tMaxC) * jourAnnée + .tMaxB _
                    ) * jourAnnée + .tMaxA
            End With
            dateCible = DateAdd("d", 1, dateCible)
        Next
    End Sub

    ''' <summary>
    ''' Same as the maximum-temperature routine, but uses the tMin coefficients for the daily
    ''' minimum normals.
    ''' </summary>
    Public Sub NormalesQuotTMin( _
        ByVal noSite As Integer, _
        ByVal dateDébut As Date, ByVal dateFin As Date, _
        ByRef tableau() As Single)
        Dim jourAnnée As Integer
        Dim idxBoucle As Integer
        Dim dateCible As Date
        ' Dimensionner le tableau.
        ReDim tableau(DateDiff("d", dateDébut, dateFin))
        ' Calculer la prévision selon un polynôme de degrés 4.
        dateCible = dateDébut
        For idxBoucle = LBound(tableau) To UBound(tableau)
            jourAnnée = dateCible.DayOfYear
            ' Evaluated in Horner form with the tMin coefficients.
            With tabCoefficientsNormales(noSite)
                tableau(idxBoucle) = ( _
                    ( _
                    (.tMinE * jourAnnée + .tMinD) * jourAnnée + .tMinC) * jourAnnée + .tMinB _
                    ) * jourAnnée + .tMinA
            End With
            dateCible = DateAdd("d", 1, dateCible)
        Next
    End Sub

    ''' <summary>
    ''' Returns the index of the coefficient record whose coordinates lie closest to the given
    ''' point. Both points are placed on a sphere of radius 6378, in kilometres, and compared by the
    ''' arc between them. The parameters are reassigned in radians, but because they are ByVal the
    ''' caller's values do not change.
    ''' </summary>
    Public Function TrouverNoSiteLePlusProche( _
            ByVal latitude1 As Double, ByVal longitude1 As Double _
            ) As Integer
        Dim distance As Single, distMin As Single
        Dim noIdx As Integer
        Dim latitude2 As Double, longitude2 As Double
        Dim idx As Integer
        Dim angle As Double
        Dim x1 As Double, x2 As Double, y1 As Double, y2 As Double, z1 As Double, z2 As Double
        ' Calcul des coordonnées de chaque point sur la terre.
        latitude1 = DegrésÀRadians(latitude1) : longitude1 = DegrésÀRadians(longitude1)
        ' Cartesian position of the query point on the sphere.
        x1 = 6378 * Math.Cos(latitude1) * Math.Cos(longitude1)
        y1 = 6378 * Math.Cos(latitude1) * Math.Sin(longitude1)
        z1 = 6378 * Math.Sin(latitude1)
        ' The starting minimum is above half the sphere's circumference (π × 6378, about 20037).
        ' Any site can therefore replace it, and the result is never left at a default when sites
        ' exist.
        distMin = 21000
        ' Defaults to the first site, which is the result if no distance drops below the starting
        ' minimum.
        noIdx = LBound(tabCoefficientsNormales)
        For idx = LBound(tabCoefficientsNormales) To UBound(tabCoefficientsNormales)
            ' Passage des coordonnées spatiales en radian.
            latitude2 = DegrésÀRadians(tabCoefficientsNormales(idx).latitude) : longitude2 = DegrésÀRadians(tabCoefficientsNormales(idx).longitude)
            ' Cartesian position of the site being tested.
            x2 = 6378 * Math.Cos(latitude2) * Math.Cos(longitude2)
            y2 = 6378 * Math.Cos(latitude2) * Math.Sin(longitude2)
            z2 = 6378 * Math.Sin(latitude2)
            ' Calcul pour trouver le no de station au point le plus proche.
            angle = Arccos( _
                (x1 * x2 + y1 * y2 + z1 * z2) / 40678884 _
                )
            ' The dot product divided by 40678884, which is 6378², is the cosine of the angle
            ' between the two position vectors. Multiplying that angle in radians by the radius
            ' gives the arc length.
            distance = 6378 * angle
            ' The comparison is strict, so when two sites are equally close the one with the lower
            ' index is kept.
            If distance < distMin Then
                distMin = distance
                noIdx = idx
            End If
        Next
        TrouverNoSiteLePlusProche = noIdx
    End Function

End Module
