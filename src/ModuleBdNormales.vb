''' <summary>
''' Reads hourly climate normals from password-protected Access databases in
''' gstrDossierFichNormales, through the shared DAO engine gDBEngine.
''' OuvrirBdNormalesEnLectureSeulement opens a named file exclusively and read-only, and keeps it
''' open only if its Notes table carries mVERSION_BD_NORMALES. The open connection is then passed to
''' TrouverNoSiteLePlusProcheDansBdNormales, which picks the site nearest a latitude and longitude,
''' and to LireNormalesHoraires, which copies one site's hourly values for a date-hour range into
''' five parallel arrays. FermerBdNormales closes the connection. Handled errors are both shown in a
''' message box and written to the log, and the function returns False.
''' </summary>
Friend Module ModuleBdNormales

    ''' <summary>
    ''' One hourly record; t holds these records in query order, and tempMoy is computed rather than
    ''' read from the table.
    ''' </summary>
    Private Structure NormalesHoraires
        Public mois As Integer
        Public jour As Integer
        Public heure As Integer
        Public tempMax As Single
        Public tempMin As Single
        Public tempMoy As Single
        Public humRel As Single
        Public précip As Single
    End Structure

    ''' <summary>
    ''' Version that the Notes table must carry; any other value makes
    ''' OuvrirBdNormalesEnLectureSeulement close the file and return False.
    ''' </summary>
    Private Const mVERSION_BD_NORMALES As Integer = 1
    Private Const mMOT_DE_PASSE_BD_NORMALES As String = "toto"

    '************************
    ' FermerBdNormales
    '************************
    Public Sub FermerBdNormales(ByVal db As DAO.Database)
        db.Close()
    End Sub

    '******************************************
    ' LireNormalesHoraires
    '******************************************
    Public Function LireNormalesHoraires(ByVal db As DAO.Database, _
    ByVal noSite As Integer, ByVal dateHeureDébut As Date, _
    ByVal dateHeureFin As Date, ByRef tabTempMax() As Single, _
    ByRef tabTempMin() As Single, ByRef tabTempMoy() As Single, _
    ByRef tabHumRel() As Single, ByRef tabPrécip() As Single) As Boolean

        Dim t() As NormalesHoraires
        Dim taille, i, j, an, noDonnéeQuotidienne As Integer
        Dim strMsg, sql As String
        Dim rs As DAO.Recordset
        Dim troncatedDate As Date
        Dim positionTroncatedDateHeureDébut As Integer
        Dim positionDateHeureFin As Integer
        Dim anneDébut, anneeFin As Integer

        anneDébut = dateHeureDébut.Year
        anneeFin = dateHeureFin.Year

        ' Sizes t for every hour from Jan 1 00:00 of the first year to Dec 31 23:00 of the last
        ' year: one non-leap year gives 8760, a leap year 8784, and 2019 to 2020 gives 8760 + 8784
        ' = 17544.
        taille = DateDiff(DateInterval.Hour, _
        New Date(anneDébut, 1, 1, 0, 0, 0), _
        New Date(anneeFin, 12, 31, 23, 0, 0)) + 1
        ReDim t(taille - 1)

        ' Lire les normales horaires pour les années indiquées.
        noDonnéeQuotidienne = 0
        ' The rows of each year are appended after those of the previous year, because
        ' noDonnéeQuotidienne keeps counting across the loop and is not reset per year.
        For an = anneDébut To anneeFin
            ' Leap years take every row of the site; other years leave out the 24 rows with
            ' NoDonnée 1417 to 1440, so a non-leap year yields 24 fewer rows, as the size of t
            ' expects.
            If EstBissextile(an) Then
                sql = "SELECT Mois, Jour, Heure, " _
                    & "TempMax, TempMin, HumRel, Précip " _
                    & "FROM DonnéesHoraires WHERE NoSite = " & noSite _
                    & " ORDER BY NoDonnée"
                ' gestionErreur covers only opening the query; error handling is reset right after
                ' the recordset is opened.
                On Error GoTo gestionErreur
                rs = db.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenDynaset)
                On Error GoTo 0
            Else
                sql = "SELECT Mois, Jour, Heure, " _
                    & "TempMax, TempMin, HumRel, Précip " _
                    & "FROM DonnéesHoraires WHERE NoSite = " & noSite _
                    & " AND (NoDonnée <= " & CStr(1416) _
                    & " OR NoDonnée >= " & CStr(1441) & ") ORDER BY NoDonnée"
                On Error GoTo gestionErreur
                rs = db.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenDynaset)
                On Error GoTo 0
            End If
            With rs
                .MoveFirst()
                Do Until .EOF
                    t(noDonnéeQuotidienne).mois = .Fields("mois").Value
                    t(noDonnéeQuotidienne).jour = .Fields("jour").Value
                    t(noDonnéeQuotidienne).heure = .Fields("heure").Value
                    t(noDonnéeQuotidienne).tempMax = .Fields("tempMax").Value
                    t(noDonnéeQuotidienne).tempMin = .Fields("tempMin").Value
                    ' tempMoy is the midpoint of max and min; for example, 24.0 and 12.0 give
                    ' 18.0.
                    t(noDonnéeQuotidienne).tempMoy = (CSng(.Fields("tempMax").Value) + CSng(.Fields("tempMin").Value)) / 2
                    t(noDonnéeQuotidienne).humRel = .Fields("humRel").Value
                    t(noDonnéeQuotidienne).précip = .Fields("précip").Value
                    noDonnéeQuotidienne = noDonnéeQuotidienne + 1
                    .MoveNext()
                Loop
            End With
            rs.Close()
        Next an

        ' Trouver la position de la date-heure de début de l'intervalle dans le tableau 't'.
        noDonnéeQuotidienne = LBound(t) '' noDonnéeQuotidienne = l'index dans le tableau 't'.
        ' Builds the anchor from the first row's month, day and hour, placed in the first year;
        ' each index of t is then read as that many hours after this moment.
        troncatedDate = New Date(anneDébut, t(noDonnéeQuotidienne).mois, t(noDonnéeQuotidienne).jour, t(noDonnéeQuotidienne).heure, 0, 0)
        ' Example: with a first row of Jan 1 hour 0 in 2021, a start of 2021-01-02 03:00 gives
        ' position 27, and an end of 2021-01-02 05:00 gives 29.
        positionTroncatedDateHeureDébut = _
            DateDiff(DateInterval.Hour, troncatedDate, dateHeureDébut)
        positionDateHeureFin = _
            DateDiff(DateInterval.Hour, troncatedDate, dateHeureFin)

        ' Remplir les tableaux dans les paramètres de sortie: tabTempMax, tabTempMin, tabTempMoy, tabHumRel et tabPrécip.
        i = DateDiff(DateInterval.Hour, dateHeureDébut, dateHeureFin) + 1
        ' ReDim without Preserve replaces whatever arrays the caller passed in; because they are
        ' ByRef, the caller receives the new arrays.
        ReDim tabTempMax(i - 1)
        ReDim tabTempMin(i - 1)
        ReDim tabTempMoy(i - 1)
        ReDim tabHumRel(i - 1)
        ReDim tabPrécip(i - 1)
        j = 0
        For noDonnéeQuotidienne = positionTroncatedDateHeureDébut To positionDateHeureFin
            tabTempMax(j) = t(noDonnéeQuotidienne).tempMax
            tabTempMin(j) = t(noDonnéeQuotidienne).tempMin
            tabTempMoy(j) = t(noDonnéeQuotidienne).tempMoy
            tabHumRel(j) = t(noDonnéeQuotidienne).humRel
            tabPrécip(j) = t(noDonnéeQuotidienne).précip
            j = j + 1
        Next noDonnéeQuotidienne

        Return True


' Reached only when a year's query fails to open; recordsets from earlier years were already
' closed in the loop. Unlike ModuleBdCipra, there is no automatic-mode check, so the message box
' and the log entry both happen.
gestionErreur:

        strMsg = MSG_ERREUR(gintLangue) & vbCrLf
        strMsg = strMsg & ResolveResString(MSG_ERREUR_NO(gintLangue), "|1", CStr(Err.Number)) & vbCrLf & Err.Description
        MsgBox(strMsg, MsgBoxStyle.Critical, "CIPRA-Pommier Automatique")
        Call ÉcrireTexteDansFichierLog(strMsg)
        Call ÉcrireSéparateurMsgDansFichierLog()
        Return False

    End Function


    '******************************
    ' OuvrirBdNormalesEnLectureSeulement
    '******************************
    Public Function OuvrirBdNormalesEnLectureSeulement(ByRef db As DAO.Database, _
    ByVal nomBd As String) As Boolean
        Dim rs As DAO.Recordset
        Dim cheminBd As String
        Dim strMsg As String
        Dim versionStructureBdOuverte As Integer

        cheminBd = System.IO.Path.Combine(gstrDossierFichNormales, nomBd)

        On Error GoTo gestionErreur1

        ' Ouvrir la BD en lecture seulement.
        db = gDBEngine.OpenDatabase(cheminBd, True, True, ";pwd=" & mMOT_DE_PASSE_BD_NORMALES)
        On Error GoTo 0

        ' Vérifier le no de version de la structure de la BD ouverte.
        On Error GoTo gestionErreur2
        rs = db.OpenRecordset("Notes", DAO.RecordsetTypeEnum.dbOpenDynaset)
        With rs
            .MoveFirst()
            ' Only the first Notes row's VersionStructure is compared.
            versionStructureBdOuverte = .Fields("VersionStructure").Value
        End With
        On Error GoTo 0
        rs.Close()
        If versionStructureBdOuverte <> mVERSION_BD_NORMALES Then
            strMsg = MSG_ERREUR(gintLangue) & vbCrLf
            strMsg = strMsg & cheminBd & vbCrLf
            strMsg = strMsg & MSG_BD_STRUCTURE_NON_RECONNUE(gintLangue)
            MsgBox(strMsg, MsgBoxStyle.Critical, "CIPRA-Pommier Automatique")
            Call ÉcrireTexteDansFichierLog(strMsg)
            Call ÉcrireSéparateurMsgDansFichierLog()
            ' Closing on a mismatch means that a False result never leaves an open connection;
            ' after True, the caller owns db and closes it with FermerBdNormales.
            Call FermerBdNormales(db)
            Return False
        End If

        Return True


' The open failed, so there is no connection to close, unlike gestionErreur2.
gestionErreur1:
        strMsg = MSG_ERREUR(gintLangue) & vbCrLf
        strMsg = strMsg & cheminBd & vbCrLf
        strMsg = strMsg & ResolveResString(MSG_ERREUR_NO(gintLangue), "|1", CStr(Err.Number)) & vbCrLf & Err.Description
        MsgBox(strMsg, MsgBoxStyle.Critical, "CIPRA-Pommier Automatique")
        Call ÉcrireTexteDansFichierLog(strMsg)
        Call ÉcrireSéparateurMsgDansFichierLog()
        Return False

gestionErreur2:
        strMsg = MSG_ERREUR(gintLangue) & vbCrLf
        strMsg = strMsg & cheminBd & vbCrLf
        strMsg = strMsg & ResolveResString(MSG_ERREUR_NO(gintLangue), "|1", CStr(Err.Number)) & vbCrLf & Err.Description
        MsgBox(strMsg, MsgBoxStyle.Critical, "CIPRA-Pommier Automatique")
        Call ÉcrireTexteDansFichierLog(strMsg)
        Call ÉcrireSéparateurMsgDansFichierLog()
        ' The database is open here, but Notes could not be read, so it is closed before
        ' returning.
        Call FermerBdNormales(db)
        Return False

    End Function

    '********************************************
    ' TrouverNoSiteLePlusProcheDansBdNormales
    '********************************************
    Public Function TrouverNoSiteLePlusProcheDansBdNormales(ByVal db As DAO.Database, _
    ByVal latitude As Double, ByVal longitude As Double, ByRef noSite As Integer) As Boolean

        Dim noSiteLePlusProche As Integer
        Dim d As Double, distanceMin, différence As Single
        Dim strMsg As String
        Dim lat0, long0, x0, y0, z0, lat, [long], x, y, z As Double
        Dim rs As DAO.Recordset

        ' Any distance up to π × 6378 ≈ 20037 is below this starting value, so the first site
        ' reached can replace it.
        distanceMin = 21000
        lat0 = ModuleConversion.DegrésÀRadians(latitude)
        long0 = ModuleConversion.DegrésÀRadians(longitude)
        ' Each point becomes Cartesian coordinates on a sphere of radius 6378 km.
        x0 = 6378 * Math.Cos(lat0) * Math.Cos(long0)
        y0 = 6378 * Math.Cos(lat0) * Math.Sin(long0)
        z0 = 6378 * Math.Sin(lat0)

        On Error GoTo gestionErreur
        rs = db.OpenRecordset("Site", DAO.RecordsetTypeEnum.dbOpenDynaset)
        On Error GoTo 0

        With rs
            If Not (.BOF And .EOF) Then
                .MoveFirst()
                Do Until .EOF
                    lat = ModuleConversion.DegrésÀRadians(CDbl(.Fields("latitude").Value))
                    [long] = ModuleConversion.DegrésÀRadians(CDbl(.Fields("longitude").Value))
                    x = 6378 * Math.Cos(lat) * Math.Cos([long])
                    y = 6378 * Math.Cos(lat) * Math.Sin([long])
                    z = 6378 * Math.Sin(lat)
                    ' The dot product divided by 6378² is the cosine of the angle between the two
                    ' position vectors: the same point gives 1, and two equator points 90° of
                    ' longitude apart give 0. That angle times the radius is taken as the
                    ' distance.
                    d = ModuleMath.Arccos((x0 * x + y0 * y + z0 * z) / (6378.0 * 6378.0))
                    différence = 6378 * d
                    ' A strict < keeps the first site in recordset order when two sites are at
                    ' equal distance.
                    If différence < distanceMin Then
                        distanceMin = différence
                        noSiteLePlusProche = .Fields("noSite").Value
                    End If
                    .MoveNext()
                Loop
            End If
        End With
        rs.Close()

        ' With an empty Site table, noSiteLePlusProche keeps its default of 0, and 0 is returned
        ' as the site number with True.
        noSite = noSiteLePlusProche
        Return True

gestionErreur:
        strMsg = MSG_ERREUR(gintLangue) & vbCrLf
        strMsg = strMsg & ResolveResString(MSG_ERREUR_NO(gintLangue), "|1", CStr(Err.Number)) & vbCrLf & Err.Description
        MsgBox(strMsg, MsgBoxStyle.Critical, "CIPRA-Pommier Automatique")
        Call ÉcrireTexteDansFichierLog(strMsg)
        Call ÉcrireSéparateurMsgDansFichierLog()
        Return False

    End Function

End Module
