Imports System.IO
Imports System.Text
Imports CipraPommierAutomatique
Imports Xunit

''' <summary>Automatic mode: the synthesis report and the weather report.</summary>
Public Class RapportsTests

    ''' <summary>Maximum and minimum of each day of the made-up week from March 1, rain of each day.</summary>
    Private ReadOnly mSemaine(,) As Single = {{12, 2}, {16, 4}, {20, 8}, {24, 10}, {10, 0}, {30, 14}, {44, 20}}
    ''' <summary>
    ''' Rain falls only at noon each day, so the week totals 7 × 1.5 = 10.5, the cumulated rain
    ''' checked on the last hour.
    ''' </summary>
    Private Const PLUIE_PAR_JOUR As Single = 1.5!

    ''' <summary>Writes a .cip file holding the made-up week, as the weather update would.</summary>
    Private Sub ÉcrireSemaine(ByVal chemin As String)
        Dim entête As New enrEntêteFichMétéoCipra
        Dim enr As New enrFichMétéoCipra
        Dim début As New Date(AnnéeCourante, 3, 1)
        entête.laSignature = "CIPRA"
        entête.typeDonnées = "M"
        entête.versionFichier = ModuleFichierCip.gVERSION_FICHIER_CIP
        entête.année = CShort(AnnéeCourante)
        entête.dateHeureDébut = début
        ' 7 × 24 − 1 = 167 hours after March 1 at 0h is March 7 at 23h, the last record written.
        entête.dateHeureFin = début.AddHours(7 * 24 - 1)
        entête.bidon = ""
        Dim noFich As Integer = FreeFile()
        ' Every record, the header included, is Len(enr) long; the header takes record 1 and hour
        ' h goes to record h + 2, so hour 167 is record 169.
        FileOpen(noFich, chemin, OpenMode.Random, OpenAccess.Write, OpenShare.Shared, Len(enr))
        FilePut(noFich, entête, 1)
        For h As Integer = 0 To 7 * 24 - 1
            enr.dateHeure = début.AddHours(h)
            ' h \ 24 is the day index, 0 to 6, so all 24 hours of a day share its maximum and
            ' minimum; the mean is their midpoint, e.g. 44 and 20 give 32.
            enr.températureMaxAir = mSemaine(h \ 24, 0)
            enr.températureMinAir = mSemaine(h \ 24, 1)
            enr.températureMoyAir = (enr.températureMaxAir + enr.températureMinAir) / 2
            enr.humiditéRelative = 80
            enr.précipitations = If(h Mod 24 = 12, PLUIE_PAR_JOUR, 0)
            FilePut(noFich, enr, h + 2)
        Next
        FileClose(noFich)
    End Sub

    <Fact>
    Public Sub LeRapportMétéoCumuleLaPluieEtLesDegrésJoursDepuisLe1erMars()
        Dim dossier As String = Préparer()
        ÉcrireSemaine(Path.Combine(DossierAnnée(dossier), "Frelighsburg.cip"))
        Assert.True(DémarrerModeAutomatique())
        MainRapportMétéo()
        TerminerModeAutomatique()
        Dim rapport As String = File.ReadAllText(gstrPathEtNomFichRapportMétéo, Encoding.Default)
        ' Base 5: 2 + 5 + 9 + 12 + 0 + 17 + 25 (44 capped at 40); base 10: 0 + 0 + 4 + 7 + 0 + 12 + 20.
        Assert.Contains(ResolveResString(RAP_M_DegrésJoursCumulé(FRANCAIS), "|1", "5") & "70.0 DJ", rapport)
        Assert.Contains(ResolveResString(RAP_M_DegrésJoursCumulé(FRANCAIS), "|1", "10") & "43.0 DJ", rapport)
        ' The last hour: minimum, maximum, mean, humidity, rain and the week's rain.
        Dim dernière As String = rapport.Split({vbCrLf}, StringSplitOptions.None).Last(Function(l) l.Contains(" 07 03 ") And l.Contains(" 23 "))
        Assert.Equal({"20.0", "44.0", "32.0", "80.0", "0.0", "10.5"}, dernière.Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Skip(4))

        ' Only the minimum and the cumulated rain chosen: only those columns, no degree-days.
        For no As Integer = 1 To 8
            ' no = 1 Or no = 6 is True only for choices 1 and 6, so the other six of the eight
            ' choices are switched off.
            FichIniÉcrireValeurDonnéeMétéo(no, no = 1 Or no = 6)
        Next
        Assert.True(DémarrerModeAutomatique())
        MainRapportMétéo()
        TerminerModeAutomatique()
        rapport = File.ReadAllText(gstrPathEtNomFichRapportMétéo, Encoding.Default)
        dernière = rapport.Split({vbCrLf}, StringSplitOptions.None).Last(Function(l) l.Contains(" 07 03 ") And l.Contains(" 23 "))
        Assert.Equal({"20.0", "10.5"}, dernière.Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Skip(4))
        Assert.DoesNotContain("DJ", rapport)

        ' Nothing chosen: the log says so and no report is written.
        File.Delete(gstrPathEtNomFichRapportMétéo)
        ' With choices 1 and 6 also off, none of the eight choices remains.
        FichIniÉcrireValeurDonnéeMétéo(1, False)
        FichIniÉcrireValeurDonnéeMétéo(6, False)
        Assert.True(DémarrerModeAutomatique())
        MainRapportMétéo()
        Assert.Contains(RAPPORT_MÉTÉO_Msg2(FRANCAIS), TerminerModeAutomatique())
        Assert.False(File.Exists(gstrPathEtNomFichRapportMétéo))
    End Sub

    <Fact>
    Public Sub LeRapportSynthèseAUneSectionParOrganismeEtMarqueLesPrévisionsEtLesNormales()
        Dim dossier As String = Préparer()
        Assert.True(DémarrerModeAutomatique())
        ' Weather validation, forecast validation and the synthesis run in one session, so the
        ' report holds both observed and forecast hours.
        MainValidationFichMétéo()
        MainValidationFichPrévMétéo()
        MainRapportSynthèse()
        Dim log As String = TerminerModeAutomatique()
        Dim rapport As String = File.ReadAllText(gstrPathEtNomFichRapportSynthèse, Encoding.Default)
        Assert.Contains(RAP_O_RapSyntTitre(FRANCAIS) & " " & AnnéeCourante, rapport)
        Assert.Contains(RAP_O_LégendePrév(FRANCAIS) & "  " & RAP_O_LégendeNormales(FRANCAIS), rapport)
        ' Each of these 18 name arrays must give a section line "apple/name" in the report and a
        ' "name..." progress entry in the log.
        For Each nom As String() In {res_POMMIER_CARPO, res_POMMIER_CHARANPRUNE, res_POMMIER_HOPLOCAMPE, res_POMMIER_MINEUSEMARB, _
                                     res_POMMIER_MOUCHE, res_POMMIER_NOCTUELLEFRUITVERT, res_POMMIER_PUNAISETER, _
                                     res_POMMIER_SÉSIECORNOUILLER, res_POMMIER_TÉTRAROU, res_POMMIER_TORDBANDESOBL, _
                                     res_POMMIER_TORDBANDESROU, res_POMMIER_TORD, res_POMMIER_TORD_ORIENT_PÊCHER_MICH, _
                                     res_POMMIER_PHÉN_MCINTOSH, res_POMMIER_BRUNISSEMENT, res_POMMIER_TAV_MILLS, _
                                     res_POMMIER_TAV_STARNAUD, res_POMMIER_TAV_AAC_IRDA}
            Assert.Contains(res_POMMIER(FRANCAIS) & "/" & nom(FRANCAIS) & vbCrLf, rapport)
            Assert.Contains(nom(FRANCAIS) & "...", log)
        Next
        ' Observed data up to April 30, forecasts from May 1, normals after the forecasts.
        ' Codling moth degree-days on April 30: the warmest station first, the coldest last.
        Dim dj() As Single = Text.RegularExpressions.Regex.Match(rapport, "(?m)^30 04 .*$").Value.Split({" "c, "N"c}, _
            StringSplitOptions.RemoveEmptyEntries).Skip(2).Select(Function(v) CSng(Val(v))).ToArray()
        Assert.True(dj(1) > dj(0) And dj(0) > dj(3), String.Join(" ", dj))
        ' A "*" after each value marks forecasts on May 1; "N" marks normals on May 6, the day
        ' after the forecasts end on May 5.
        Assert.Matches("(?m)^01 05 +[0-9.]+ \* +[0-9.]+ \* ", rapport)
        Assert.Matches("(?m)^06 05 +[0-9.]+ N +[0-9.]+ N ", rapport)

        ' Without normals, the station that has no data is left out.
        Dim cipraIni As String = Path.Combine(dossier, "hote", "Cipra.ini")
        ' Cipra.ini is read and rewritten in code page 1252, so the accented key "NormalesMétéo"
        ' matches and keeps its bytes.
        Dim ansi As Encoding = Encoding.GetEncoding(1252)
        File.WriteAllText(cipraIni, File.ReadAllText(cipraIni, ansi).Replace("NormalesMétéo=1", "NormalesMétéo=0"), ansi)
        Assert.True(DémarrerModeAutomatique())
        MainRapportSynthèse()
        TerminerModeAutomatique()
        rapport = File.ReadAllText(gstrPathEtNomFichRapportSynthèse, Encoding.Default)
        Assert.Contains("Frelighs", rapport)
        Assert.DoesNotContain("Dunham", rapport)
        ' Without normals no line goes past May 5, the last forecast day.
        Assert.DoesNotMatch("(?m)^06 05 ", rapport)
    End Sub

End Class
