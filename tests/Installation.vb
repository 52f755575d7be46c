Imports System.Diagnostics
Imports System.IO
Imports System.Text
Imports CipraPommierAutomatique

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Lays out the sample host installation (stubs/sample/layout.sh) in a new temporary folder, with
''' the program's settings file pointing at it, and starts or ends automatic mode as Main does.
''' </summary>
Friend Module Installation

    Friend ReadOnly AnnéeCourante As Integer = Now.Year

    Friend Function Dépôt() As String
        Dim dossier As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until Directory.Exists(Path.Combine(dossier, "stubs", "sample"))
            dossier = Path.GetDirectoryName(dossier.TrimEnd("/"c))
        Loop
        Return dossier
    End Function

    ''' <summary>A new empty folder, also taken as the application data folder.</summary>
    Friend Function NouveauDossier() As String
        Dim dossier As String = Path.Combine(Path.GetTempPath(), "cipra-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dossier)
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(dossier, "donnees"))
        Return dossier
    End Function

    ''' <summary>Lays out the sample installation and returns its folder.</summary>
    Friend Function Préparer() As String
        Dim dossier As String = NouveauDossier()
        Dim info As New ProcessStartInfo("bash", """" & Path.Combine(Dépôt(), "stubs", "sample", "layout.sh") & """ """ & dossier & """")
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        info.EnvironmentVariables("XDG_DATA_HOME") = Path.Combine(dossier, "donnees")
        Using p As Process = Process.Start(info)
            p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New InvalidOperationException("layout.sh a échoué")
        End Using
        Return dossier
    End Function

    Friend Function DossierAnnée(ByVal dossier As String) As String
        Return Path.Combine(dossier, "annees", CStr(AnnéeCourante))
    End Function

    ''' <summary>What Main does in automatic mode before the jobs; returns Initialisations' result.</summary>
    Friend Function DémarrerModeAutomatique() As Boolean
        gintLangue = FRANCAIS
        gblnModeAutomatique = True
        gblnModeManuel = False
        gstrNomsGroupesStationsMétéoSélectionnés = Nothing
        gstrNomsStationsMétéoSélectionnées = Nothing
        gstrDossierPrincipal = AppDomain.CurrentDomain.BaseDirectory
        InitTraductionTextesEtMessages()
        CréerDossierPourLesDonnéesDeLApplication()
        OuvrirFichierLog()
        gFormExécutionAutomatique = New FormExécutionAutomatique
        gFormExécutionAutomatique.Show()
        Return Initialisations()
    End Function

    ''' <summary>What Main does at the end of automatic mode; returns the log's text.</summary>
    Friend Function TerminerModeAutomatique() As String
        gFormExécutionAutomatique.Close()
        gFormExécutionAutomatique.Dispose()
        ÉcrireSéparateurFinSessionDansFichierLog()
        FermerFichierLog()
        Return File.ReadAllText(Path.Combine(CheminPourLesDonnéesDeLApplication(), gNOM_FICH_LOG), Encoding.Default)
    End Function

    ''' <summary>
    ''' The records of a .cip or .prv file after its header, read as the program's structures (VB file
    ''' numbers belong to the assembly that opens them, so the test opens the file itself).
    ''' </summary>
    Friend Function LireEnregistrements(Of T As Structure)(ByVal chemin As String, ByRef entête As ValueType) As List(Of T)
        Dim noFich As Integer = FreeFile()
        Dim liste As New List(Of T)
        FileOpen(noFich, chemin, OpenMode.Random, OpenAccess.Read, OpenShare.Shared, Len(New T))
        FileGet(noFich, entête, 1)
        For n As Integer = 2 To CInt(LOF(noFich) \ Len(New T))
            Dim valeur As ValueType = New T
            FileGet(noFich, valeur, n)
            liste.Add(CType(valeur, T))
        Next
        FileClose(noFich)
        Return liste
    End Function

    Friend Function LireCip(ByVal chemin As String) As List(Of enrFichMétéoCipra)
        Return LireEnregistrements(Of enrFichMétéoCipra)(chemin, New enrEntêteFichMétéoCipra)
    End Function

End Module
