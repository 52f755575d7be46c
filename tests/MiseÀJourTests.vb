Imports System.IO
Imports CipraPommierAutomatique
Imports Xunit

''' <summary>Automatic mode: Initialisations, then the weather and forecast updates.</summary>
Public Class MiseÀJourTests

    <Fact>
    Public Sub UnDossierManquantOuVideEstConsignéEtArrêteLeMode()
        Préparer()
        ' Préparer builds the test folder; the years folder is then pointed at a path that does
        ' not exist, and DémarrerModeAutomatique must refuse to start.
        FichIniÉcrireValeurDossierPrincipalAnnées("/nulle/part")
        Assert.False(DémarrerModeAutomatique())
        ' TerminerModeAutomatique is called even after a failed start, because it returns the
        ' session's log text that the assertions search.
        Dim log As String = TerminerModeAutomatique()
        Assert.Contains("/nulle/part" & vbCrLf & MSG_DOSSIER_INEXISTANT(FRANCAIS), log)
        Assert.Contains(MSG_VEUILLEZ_DÉMARRER_Msg2(FRANCAIS), log)

        ' An empty folder for Cipra.ini and Cipra.mdb also fails the start, but the log carries
        ' the generic error and the first "please start" message instead of a path.
        FichIniÉcrireValeurDossierCipraIniEtCipraMdb("")
        Assert.False(DémarrerModeAutomatique())
        Assert.Contains(MSG_ERREUR(FRANCAIS) & vbCrLf & MSG_VEUILLEZ_DÉMARRER_Msg1(FRANCAIS), TerminerModeAutomatique())
    End Sub

    <Fact>
    Public Sub UnJournalTropGrosSansSéparateurGardeSesDernièresLignes()
        NouveauDossier()
        CréerDossierPourLesDonnéesDeLApplication()
        Dim chemin As String = Path.Combine(CheminPourLesDonnéesDeLApplication(), gNOM_FICH_LOG)
        Dim texte As New System.Text.StringBuilder
        ' 15000 lines of about 42 characters make a log of over 600,000 characters with no
        ' separator to cut at, so the reduction has to cut on a line break.
        For i As Integer = 1 To 15000
            texte.Append("Ligne " & i & " d'une session sans séparateur" & vbCrLf)
        Next
        ' The same encoding is used to write and to read back, so the accented "é" of each line
        ' counts as one character in the length check.
        File.WriteAllText(chemin, texte.ToString(), System.Text.Encoding.Default)
        Assert.True(RéduireTailleFichierLog())
        Dim reste As String = File.ReadAllText(chemin, System.Text.Encoding.Default)
        ' The kept tail must be 200,000 to 250,000 characters and end on the whole last line, so
        ' the newest lines survive intact.
        Assert.InRange(reste.Length, 200000, 250000)
        Assert.EndsWith(vbCrLf & "Ligne 15000 d'une session sans séparateur" & vbCrLf, reste)
    End Sub

    <Fact>
    Public Sub LesDonnéesMétéoSontCorrigéesPuisAjoutéesUneSeuleFois()
        Dim dossier As String = Préparer()
        Assert.True(DémarrerModeAutomatique())
        MainValidationFichMétéo()
        Dim log As String = TerminerModeAutomatique()
        ' Cipra.ini asks for high precipitation and large variations to be reported.
        Assert.Contains("58.4" & MÀJ_Msg27(FRANCAIS).Substring(MÀJ_Msg27(FRANCAIS).IndexOf(vbCrLf)), log)
        Assert.Contains(MÀJ_Msg13(FRANCAIS).Substring(MÀJ_Msg13(FRANCAIS).IndexOf(vbCrLf)), log)

        Dim début As New Date(AnnéeCourante, 1, 1)
        ' January 1 to May 1 spans 120 days, or 121 in a leap year, so 2880 or 2904 hourly records
        ' are expected.
        Dim nbHeures As Integer = CInt(DateDiff(DateInterval.Hour, début, New Date(AnnéeCourante, 5, 1)))
        Dim cip As List(Of enrFichMétéoCipra) = LireCip(Path.Combine(DossierAnnée(dossier), "MontSaintHilaire.cip"))
        Assert.Equal(nbHeures, cip.Count)
        ' Each record must be exactly one hour after the previous one from midnight on January 1,
        ' so no hour is missing or doubled.
        For i As Integer = 0 To cip.Count - 1
            Assert.Equal(début.AddHours(i), cip(i).dateHeure)
        Next
        ' Humidity 106.5 brought back to 100, radiation -6.2 to 0.
        Assert.Equal(100.0!, cip(29 * 24 + 4).humiditéRelative)
        Assert.Equal(0.0!, cip(30 * 24 + 22).radiationSolaire)
        ' A maximum of 87.3 and a missing line are interpolated between their neighbours.
        Dim h As Integer = 19 * 24 + 8
        Assert.InRange(cip(h).températureMaxAir, Math.Min(cip(h - 1).températureMaxAir, cip(h + 1).températureMaxAir), _
                       Math.Max(cip(h - 1).températureMaxAir, cip(h + 1).températureMaxAir))
        ' 49 * 24 + 13 is February 19 at 13h; the filled-in mean must equal its neighbours'
        ' average to one decimal place.
        h = 49 * 24 + 13
        Assert.Equal((cip(h - 1).températureMoyAir + cip(h + 1).températureMoyAir) / 2, cip(h).températureMoyAir, 1)

        ' A second run adds nothing; a day more in the raw file is added after the last hour.
        Dim brut As String = Path.Combine(DossierAnnée(dossier), "Frelighsburg_meteo.txt")
        Dim jourSuivant As New List(Of String)
        ' April 30 is day 120, or 121 in a leap year; raw lines whose second comma field holds
        ' that day are copied with the day moved to May 1.
        Dim dernierJour As Integer = New Date(AnnéeCourante, 4, 30).DayOfYear
        For Each ligne As String In File.ReadAllLines(brut)
            Dim champs() As String = ligne.Split(","c)
            If champs.Length > 1 AndAlso champs(1) = CStr(dernierJour) Then
                champs(1) = CStr(dernierJour + 1)
                jourSuivant.Add(String.Join(",", champs))
            End If
        Next
        Assert.True(DémarrerModeAutomatique())
        MainValidationFichMétéo()
        Assert.Contains(MÀJ_Msg3(FRANCAIS), TerminerModeAutomatique())
        ' The extra day is appended only after the unchanged second run, so the third run must add
        ' exactly 24 hours, ending at 23h on May 1.
        File.AppendAllLines(brut, jourSuivant)
        Assert.True(DémarrerModeAutomatique())
        MainValidationFichMétéo()
        TerminerModeAutomatique()
        cip = LireCip(Path.Combine(DossierAnnée(dossier), "Frelighsburg.cip"))
        Assert.Equal(nbHeures + 24, cip.Count)
        Assert.Equal(New Date(AnnéeCourante, 5, 1, 23, 0, 0), cip(cip.Count - 1).dateHeure)
    End Sub

    <Fact>
    Public Sub LesPrévisionsSontÉcritesEnHeureLocale()
        Dim dossier As String = Préparer()
        Assert.True(DémarrerModeAutomatique())
        MainValidationFichPrévMétéo()
        TerminerModeAutomatique()

        ' Declared As ValueType so the structure is boxed once; the header read into that box is
        ' what the later CType casts unbox.
        Dim entête As ValueType = New enrEntêteFichPrévMétéoCipra
        Dim prv As List(Of enrFichPrévMétéoCipra) = LireEnregistrements(Of enrFichPrévMétéoCipra)(Path.Combine(DossierAnnée(dossier), "Frelighsburg.prv"), entête)
        ' The raw forecast starts at 5h UTC on May 1: 0h in the station's time zone (-5).
        Assert.Equal(New Date(AnnéeCourante, 5, 1, 0, 0, 0), CType(entête, enrEntêteFichPrévMétéoCipra).dateHeureDébut)
        Assert.Equal(New Date(AnnéeCourante, 5, 5, 23, 0, 0), CType(entête, enrEntêteFichPrévMétéoCipra).dateHeureFin)
        ' May 1 at 0h to May 5 at 23h is five days of hourly forecasts, so 120 records, the last
        ' one at index 119.
        Assert.Equal(120, prv.Count)
        Assert.Equal(New Date(AnnéeCourante, 5, 5, 23, 0, 0), prv(119).dateHeure)
    End Sub

End Class
