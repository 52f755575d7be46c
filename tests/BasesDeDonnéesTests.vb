Imports System.IO
Imports CipraPommierAutomatique
Imports Mono.Data.Sqlite
Imports Xunit

''' <summary>The host program's databases, through ModuleBdCipra and ModuleBdNormales.</summary>
Public Class BasesDeDonnéesTests

    <Fact>
    Public Sub SeuleLaVersion11DeCipraMdbEstAcceptée()
        Dim dossier As String = Préparer()
        Assert.True(DémarrerModeAutomatique())
        Assert.True(VérifierVersionBdCipra())
        Using connexion As New SqliteConnection("Data Source=" & Path.Combine(dossier, "hote", "Cipra.mdb"))
            connexion.Open()
            ' With no WHERE clause, every row of Notes gets version 10.
            Using commande As New SqliteCommand("UPDATE Notes SET VersionStructure = @version", connexion)
                commande.Parameters.AddWithValue("@version", 10)
                commande.ExecuteNonQuery()
            End Using
        End Using
        ' This only fails if VérifierVersionBdCipra reads the file again, because the change came
        ' after the first check.
        Assert.False(VérifierVersionBdCipra())
        ' TerminerModeAutomatique closes the log and returns its whole text, so the message can
        ' come from anywhere in the session.
        Assert.Contains(MSG_BD_STRUCTURE_NON_RECONNUE(FRANCAIS), TerminerModeAutomatique())
    End Sub

    ''' <summary>
    ''' Two searches pick sites 2 and 1. A site 3 inserted at the second point's exact place must
    ''' then win. The hourly normals of site 1 for March 1 are then checked against the table
    ''' itself.
    ''' </summary>
    <Fact>
    Public Sub LesNormalesHorairesSontCellesDuSiteLePlusProche()
        Dim dossier As String = Préparer()
        Assert.True(DémarrerModeAutomatique())
        Dim bd As dao.Database = Nothing
        Dim noSite As Integer
        Dim tMax(), tMin(), tMoy(), humRel(), précip() As Single
        Assert.True(OuvrirBdNormalesEnLectureSeulement(bd, "Normales.mdb"))
        ' L'Île-d'Orléans (46.90, -70.98) is nearer site 2 (46.85, -71.15) than site 1 (45.30, -73.10).
        Assert.True(TrouverNoSiteLePlusProcheDansBdNormales(bd, 46.9, -70.98, noSite))
        Assert.Equal(2, noSite)
        Assert.True(TrouverNoSiteLePlusProcheDansBdNormales(bd, 45.05, -72.83, noSite))
        Assert.Equal(1, noSite)
        ' A site at a station's own place (as Single, like the station's): the cosine of the angle
        ' comes out a rounding above 1.
        Using connexion As New SqliteConnection("Data Source=" & Path.Combine(dossier, "normales", "Normales.mdb"))
            connexion.Open()
            Using commande As New SqliteCommand("INSERT INTO Site VALUES (@site, @latitude, @longitude)", connexion)
                commande.Parameters.AddWithValue("@site", 3)
                commande.Parameters.AddWithValue("@latitude", 45.05)
                commande.Parameters.AddWithValue("@longitude", -72.83)
                commande.ExecuteNonQuery()
            End Using
        End Using
        ' The Single literals match the station's precision, so this call must still succeed and
        ' choose the zero-distance site.
        Assert.True(TrouverNoSiteLePlusProcheDansBdNormales(bd, 45.05!, -72.83!, noSite))
        Assert.Equal(3, noSite)
        ' March 1 after February 28 in a common year, after February 29 in a leap year.
        Dim début As New Date(AnnéeCourante, 3, 1, 0, 0, 0)
        ' Asks for site 1 over 24 hours, from 0:00 to 23:00 inclusive, so each array comes back
        ' with 24 values (checked below).
        Assert.True(LireNormalesHoraires(bd, 1, début, début.AddHours(23), tMax, tMin, tMoy, humRel, précip))
        FermerBdNormales(bd)
        TerminerModeAutomatique()

        Assert.Equal(24, tMax.Length)
        Using connexion As New SqliteConnection("Data Source=" & Path.Combine(dossier, "normales", "Normales.mdb"))
            connexion.Open()
            ' Expected values come straight from DonnéesHoraires for hour 15 and are compared with
            ' index 15, so index h is hour h of the day.
            Using commande As New SqliteCommand("SELECT TempMax, TempMin, HumRel, Précip FROM DonnéesHoraires " & _
                    "WHERE NoSite = @site AND Mois = 3 AND Jour = 1 AND Heure = @heure", connexion)
                commande.Parameters.AddWithValue("@site", 1)
                commande.Parameters.AddWithValue("@heure", 15)
                Using lecteur As SqliteDataReader = commande.ExecuteReader()
                    Assert.True(lecteur.Read())
                    ' REAL columns are read as Double and rounded with CSng to match the Single
                    ' arrays, so exact equality holds.
                    Assert.Equal(CSng(lecteur.GetDouble(0)), tMax(15))
                    Assert.Equal(CSng(lecteur.GetDouble(1)), tMin(15))
                    ' tMoy is not read from the table; it must equal the mean of max and min, e.g.
                    ' (20 + 10) / 2 = 15.
                    Assert.Equal((tMax(15) + tMin(15)) / 2, tMoy(15))
                    Assert.Equal(CSng(lecteur.GetDouble(2)), humRel(15))
                    Assert.Equal(CSng(lecteur.GetDouble(3)), précip(15))
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' No database is used here. The global tableauA gets 48 hours from May 1: the first day has
    ''' 500 each hour, the second has -991 in every hour with a maximum of 25. Station 0, at
    ''' latitude 45.05, is then turned into daily totals.
    ''' </summary>
    <Fact>
    Public Sub LaRadiationDUnJourSansMesureEstEstimée()
        ReDim gTabStationsMétéoChoisies(0)
        gTabStationsMétéoChoisies(0).latitude = 45.05
        ReDim tableauA(47)
        For h As Integer = 0 To 47
            tableauA(h).dateHeure = New Date(AnnéeCourante, 5, 1).AddHours(h)
            tableauA(h).températureMaxAir = If(h < 24, 20, 25)
            tableauA(h).températureMinAir = 5
            tableauA(h).radiationSolaire = If(h < 24, 500, -991)
        Next
        Dim radSolaire() As Single = Nothing
        TransférerRadSolaireDeTableauAVersTabQuot(0, radSolaire)
        ' The measured day: 24 hours of 500 kJ/m2 = 12 MJ/m2. The day without: an estimate.
        Assert.Equal({12.0!}, radSolaire.Take(1))
        ' The estimate is only checked to lie between 10 and 35 MJ/m2.
        Assert.InRange(radSolaire(1), 10.0!, 35.0!)
    End Sub

End Class
