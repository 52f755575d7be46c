' Stand-in for the maker's apple-model library AAC_Pomme10, which is not to be had here. Only the
' members that the synthesis report calls. Every output is computed from the weather passed in.
' The parameters are the stand-in's own, rounded from public figures (degree-days in °C, most of
' them converted from °F tables of extension services); they are no agronomic reference.
'
' Degree-days (one cumulated value per day, from the start date; a missing day adds nothing):
'   method 1 = standard simple, max(0, (tMax + tMin) / 2 - base); 5 = single sine (Baskerville and
'   Emin 1969), no upper cutoff.
'   Codling moth           1 Mar, sine, 10 °C: first catches 97 (175 °F-DD from 1 Jan), egg laying
'                          153, egg hatch 236, second flight 653 (+100, +250, +1000 °F-DD after it).
'   Sawfly                 1 Mar, 5 °C: flight 170, peak 220, egg hatch 280 (pink, bloom, petal fall).
'   Spotted t. leafminer   1 Mar, 6.1 °C (43 °F): flights 45, peak 110, 2nd 530, 3rd 1000.
'   Apple maggot           1 Mar, 10 °C: emergence 500 (900 °F-DD), egg laying 600, peak 800.
'   Green fruitworm        1 Mar, 5 °C: flight 30, egg hatch 140, larvae on fruit 270.
'   Tarnished plant bug    1 Mar, 5 °C: adults active 50, egg laying 110, hatch 270, new adults 700.
'   Dogwood borer          1 Mar, 10 °C: emergence 350, peak 750, end of flight 1250.
'   European red mite      1 Mar, 10.5 °C: egg hatch 55, 50 % 100, end 150, first adults 280.
'   Obliquebanded l.       1 Mar, 6.1 °C: larvae active 60, summer flight 550, egg hatch 755
'                          (+360 °F-DD), peak hatch 950.
'   Redbanded leafroller   1 Mar, 7.2 °C (45 °F): flights 30, peak 80, 2nd 500, 3rd 950.
'   Fruit-tree leafroller  1 Mar, 6.1 °C: egg hatch 80, end of hatch 200, flight 560.
'   Oriental fruit moth    1 Apr, sine, 7.2 °C, Michigan figures (45 °F from 1 April: 175, 250,
'                          325-425, 525, 950, 1425, 1500, 1900 °F-DD): 97, 139, 181-236, 292, 528,
'                          792, 833, 1056.
'   McIntosh phenology     1 Mar, 5 °C: silver tip 50, green tip 75, half-inch green 105, tight
'                          cluster 140, pink 180, full bloom 220, petal fall 270.
' Plum curculio (hourly, no fixed start): activity 0 % at 10 °C to 100 % at 21 °C (70 °F, warm
'   nights); egg laying = activity x share of the laying period left; the period opens at petal fall
'   (270 °C-DD base 5, as in the phenology above) and ends 171 °C-DD base 10 later (308 °F-DD base 50
'   after petal fall).
' Low temperature breakdown (daily, no fixed start): share of the last 30 days that were cool (mean
'   below 10 °C, counts 1) or dull (under 10 MJ/m2 of radiation, counts 1/2), in %.
' Scab wetness (hourly): a period starts with an hour of rain (0.2 mm or more, so that the 0.1 mm an
'   hour of normals is no rain); that or humidity >= 90 % is wet; a dry spell of 8 hours or more ends
'   it (MacHardy and Gadoury 1989). Wet hours are added, the mean
'   temperature is that of the wet hours, from 5.6 °C (42 °F) to 26.1 °C (78 °F).
'   Mills (1944) table, hours for light, moderate and heavy infection: 30/40/60 h at 42 °F,
'   14/19/29 at 50 °F, 9/12/18 from 63 to 75 °F, 13/17/26 at 78 °F (full table below). From 1 April.
'   Infection index (from 1 April): 1 at the revised table of MacHardy and Gadoury (1989, about 3 h
'   less than Mills for light), 2, 3 and 4 at Mills' light, moderate and heavy, linear between.
' Ascospores (daily, from 1 April): mature % = 100 / (1 + Exp(-(DD0 - 256) / 53)), DD base 0 °C,
'   about 60 % at 500 °F-DD and 100 % at 900 °F-DD after bud break (Gadoury et al.); the spores
'   mature at the last day with 0.2 mm of rain or more have been shot (% empty asci).
Namespace AAC_Pomme10

    Friend Module OutilsPomme

        Friend Const DJ_STANDARD_SIMPLE As Integer = 1
        Friend Const DJ_SINUS_SIMPLE As Integer = 5

        ' Mills' table by whole °F from 42 to 78: hours for light, moderate and heavy infection.
        Private ReadOnly MILLS_LÉGÈRE() As Single = {30, 25, 22, 20, 19, 17, 15, 14.5, 14, 13, 12, 12, 11.5, 11, 11, 10, 10, 10, 9.5, 9, 9, 9, 9, 9, 9, 9, 9, 9, 9, 9, 9, 9, 9, 9, 9.5, 11, 13}
        Private ReadOnly MILLS_MOYENNE() As Single = {40, 34, 30, 27, 25, 23, 20, 20, 19, 18, 18, 17, 16, 16, 15, 14, 14, 13, 13, 13, 12, 12, 12, 12, 12, 12, 12, 12, 12, 12, 12, 12, 12, 12, 12, 14, 17}
        Private ReadOnly MILLS_ÉLEVÉE() As Single = {60, 51, 45, 41, 38, 35, 30, 30, 29, 27, 26, 25, 24, 24, 22, 21, 21, 21, 20, 20, 19, 18, 18, 18, 18, 18, 18, 18, 18, 18, 18, 18, 18, 18, 19, 21, 26}
        ' The revised table of MacHardy and Gadoury (1989), same rows.
        Private ReadOnly MILLS_RÉVISÉE() As Single = {21, 18, 18, 15, 13, 13, 12, 12, 11, 11, 9, 9, 8, 8, 8, 7, 7, 7, 7, 6, 6, 6, 6, 6, 6, 6, 6, 6, 6, 6, 6, 6, 6, 6, 6, 8, 8}

        ''' <summary>Missing values come as -991 (-99 for the maximum of a day without any).</summary>
        Friend Function EstManquant(ByVal valeur As Single) As Boolean
            Return valeur <= -99
        End Function

        ''' <summary>Degree-days of one day by the given method.</summary>
        Friend Function DegrésJours(ByVal tMax As Single, ByVal tMin As Single, ByVal tBase As Single, ByVal méthode As Integer) As Single
            Dim moyenne As Double = (tMax + tMin) / 2
            If méthode <> DJ_SINUS_SIMPLE OrElse tMin >= tBase Then Return CSng(Math.Max(moyenne - tBase, 0))
            If tMax <= tBase Then Return 0
            Dim amplitude As Double = (tMax - tMin) / 2
            Dim thêta As Double = Math.Asin((tBase - moyenne) / amplitude)
            Return CSng(((moyenne - tBase) * (Math.PI / 2 - thêta) + amplitude * Math.Cos(thêta)) / Math.PI)
        End Function

        ''' <summary>"N" if any row in the range is a normal, else "P" if any is a forecast, else "M".</summary>
        Friend Function CodeRésumé(ByVal codes() As String, ByVal début As Integer, ByVal fin As Integer) As String
            Dim code As String = "M"
            For i As Integer = début To fin
                If codes(i) = "N" Then Return "N"
                If codes(i) = "P" Then code = "P"
            Next i
            Return code
        End Function

        ''' <summary>Mills' hours (light, moderate, heavy) and the revised hours at a mean temperature; False outside the table.</summary>
        Friend Function SeuilsMills(ByVal tMoy As Single, ByRef légère As Single, ByRef moyenne As Single, ByRef élevée As Single, ByRef révisée As Single) As Boolean
            Dim ligne As Integer = CInt(Math.Floor(tMoy * 9 / 5 + 32)) - 42
            If ligne < 0 OrElse ligne > UBound(MILLS_LÉGÈRE) Then Return False
            légère = MILLS_LÉGÈRE(ligne) : moyenne = MILLS_MOYENNE(ligne) : élevée = MILLS_ÉLEVÉE(ligne) : révisée = MILLS_RÉVISÉE(ligne)
            Return True
        End Function

        Friend Function EstPluvieuse(ByVal précip() As Single, ByVal i As Integer) As Boolean
            Return précip(i) >= 0.2
        End Function

        Friend Function EstMouillée(ByVal humRel() As Single, ByVal précip() As Single, ByVal i As Integer) As Boolean
            Return EstPluvieuse(précip, i) OrElse (Not EstManquant(humRel(i)) AndAlso humRel(i) >= 90)
        End Function

        ''' <summary>
        ''' The wetness periods, each as {first hour (a rainy one), last wet hour}. Example: rain at
        ''' hours 3 and 4, humid hours 5 to 9, dry from 10 on: one period {3, 9}.
        ''' </summary>
        Friend Function PériodesMouillure(ByVal humRel() As Single, ByVal précip() As Single) As List(Of Integer())
            Dim périodes As New List(Of Integer())
            Dim début As Integer = -1, dernièreMouillée As Integer = -1
            For i As Integer = 0 To UBound(précip)
                If début < 0 Then
                    If EstPluvieuse(précip, i) Then début = i : dernièreMouillée = i
                ElseIf EstMouillée(humRel, précip, i) Then
                    dernièreMouillée = i
                ElseIf i - dernièreMouillée >= 8 Then
                    périodes.Add(New Integer() {début, dernièreMouillée}) : début = -1
                End If
            Next i
            If début >= 0 Then périodes.Add(New Integer() {début, dernièreMouillée})
            Return périodes
        End Function

    End Module

    ''' <summary>What every model has: the start day and month of the data it takes (0 and 0: all of it).</summary>
    Public MustInherit Class clsModèlePomme

        Public ReadOnly Property JourDébutModèle As Integer
        Public ReadOnly Property MoisDébutModèle As Integer

        Friend Sub New(ByVal jour As Integer, ByVal mois As Integer)
            JourDébutModèle = jour : MoisDébutModèle = mois
        End Sub

    End Class

    ''' <summary>A model with stades: names in French and English ("|" between them) and one threshold each.</summary>
    Public MustInherit Class clsModèlePommeStades
        Inherits clsModèlePomme

        Private ReadOnly mNoms()() As String
        Friend ReadOnly mSeuils() As Single

        Friend Sub New(ByVal jour As Integer, ByVal mois As Integer, ByVal nomsFrançais As String, ByVal nomsAnglais As String, ByVal seuils() As Single)
            MyBase.New(jour, mois)
            mNoms = New String()() {nomsFrançais.Split("|"c), nomsAnglais.Split("|"c)}
            mSeuils = seuils
        End Sub

        ''' <summary>The stade names in the language asked (0 French, 1 English).</summary>
        Public Sub StadesNoms(ByVal langue As Integer, ByRef noms As Array)
            noms = mNoms(If(langue = 1, 1, 0)).Clone()
        End Sub

        Public Sub StadesValeurs(ByRef valeurs As Array)
            valeurs = mSeuils.Clone()
        End Sub

    End Class

    ''' <summary>A degree-day model: its method (the report's EnumMéthodeCumulThermique), base and stades in cumulated degree-days.</summary>
    Public MustInherit Class clsModèleDegrésJours
        Inherits clsModèlePommeStades

        Public ReadOnly Property MéthodeDegJour As Integer
        Public ReadOnly Property TBase As Single

        Friend Sub New(ByVal jour As Integer, ByVal mois As Integer, ByVal méthode As Integer, ByVal base As Single, ByVal nomsFrançais As String, ByVal nomsAnglais As String, ByVal seuils() As Single)
            MyBase.New(jour, mois, nomsFrançais, nomsAnglais, seuils)
            MéthodeDegJour = méthode : TBase = base
        End Sub

        ''' <summary>One cumulated value per day, same bounds as the inputs. Example (standard, base 10): 20/10, 16/4, 24/12 give 5, 5, 13.</summary>
        Friend Function Cumuler(ByVal tMax() As Single, ByVal tMin() As Single) As Single()
            Dim cumul(UBound(tMax)) As Single
            Dim total As Single = 0
            For i As Integer = 0 To UBound(tMax)
                If Not EstManquant(tMax(i)) AndAlso Not EstManquant(tMin(i)) Then total += DegrésJours(tMax(i), tMin(i), TBase, MéthodeDegJour)
                cumul(i) = total
            Next i
            Return cumul
        End Function

    End Class

    Public Class clsCarpocapseDJ
        Inherits clsModèleDegrésJours
        Public Sub New()
            MyBase.New(1, 3, DJ_SINUS_SIMPLE, 10, "Premières captures d'adultes|Début de la ponte|Début de l'éclosion|Début du 2e vol", _
                       "First moth catches|Start of egg laying|Start of egg hatch|Start of second flight", New Single() {97, 153, 236, 653})
        End Sub
        Public Sub PommeCarpocapseDJ(ByVal tMax() As Single, ByVal tMin() As Single, ByRef retour As Array)
            retour = Cumuler(tMax, tMin)
        End Sub
    End Class

    Public Class clsHoplocampe
        Inherits clsModèleDegrésJours
        Public Sub New()
            MyBase.New(1, 3, DJ_STANDARD_SIMPLE, 5, "Début du vol|Pic du vol|Début de l'éclosion", _
                       "Start of flight|Peak flight|Start of egg hatch", New Single() {170, 220, 280})
        End Sub
        Public Sub PommeHoplocampe(ByVal tMax() As Single, ByVal tMin() As Single, ByRef retour As Array)
            retour = Cumuler(tMax, tMin)
        End Sub
    End Class

    Public Class clsMineuseMarbrée
        Inherits clsModèleDegrésJours
        Public Sub New()
            MyBase.New(1, 3, DJ_STANDARD_SIMPLE, 6.1, "Début du 1er vol|Pic du 1er vol|Début du 2e vol|Début du 3e vol", _
                       "Start of first flight|Peak of first flight|Start of second flight|Start of third flight", New Single() {45, 110, 530, 1000})
        End Sub
        Public Sub PommeMineuseMarbrée(ByVal tMax() As Single, ByVal tMin() As Single, ByRef retour As Array)
            retour = Cumuler(tMax, tMin)
        End Sub
    End Class

    Public Class clsMouche
        Inherits clsModèleDegrésJours
        Public Sub New()
            MyBase.New(1, 3, DJ_STANDARD_SIMPLE, 10, "Début de l'émergence|Début de la ponte|Pic d'émergence", _
                       "Start of emergence|Start of egg laying|Peak emergence", New Single() {500, 600, 800})
        End Sub
        Public Sub PommeMouche(ByVal tMax() As Single, ByVal tMin() As Single, ByRef retour As Array)
            retour = Cumuler(tMax, tMin)
        End Sub
    End Class

    Public Class clsNoctuelleFruitVert
        Inherits clsModèleDegrésJours
        Public Sub New()
            MyBase.New(1, 3, DJ_STANDARD_SIMPLE, 5, "Début du vol|Début de l'éclosion|Larves sur les fruits", _
                       "Start of flight|Start of egg hatch|Larvae on fruit", New Single() {30, 140, 270})
        End Sub
        Public Sub PommeNoctuelleFruitVert(ByVal tMax() As Single, ByVal tMin() As Single, ByRef retour As Array)
            retour = Cumuler(tMax, tMin)
        End Sub
    End Class

    Public Class clsPunaiseTerne
        Inherits clsModèleDegrésJours
        Public Sub New()
            MyBase.New(1, 3, DJ_STANDARD_SIMPLE, 5, "Adultes actifs|Début de la ponte|Début de l'éclosion|Adultes de 1re génération", _
                       "Adults active|Start of egg laying|Start of egg hatch|First generation adults", New Single() {50, 110, 270, 700})
        End Sub
        Public Sub PommePunaiseTerne(ByVal tMax() As Single, ByVal tMin() As Single, ByRef retour As Array)
            retour = Cumuler(tMax, tMin)
        End Sub
    End Class

    Public Class clsSésieCornouiller
        Inherits clsModèleDegrésJours
        Public Sub New()
            MyBase.New(1, 3, DJ_STANDARD_SIMPLE, 10, "Début de l'émergence|Pic d'émergence|Fin du vol", _
                       "Start of emergence|Peak emergence|End of flight", New Single() {350, 750, 1250})
        End Sub
        Public Sub PommeSésieCornouiller(ByVal tMax() As Single, ByVal tMin() As Single, ByRef retour As Array)
            retour = Cumuler(tMax, tMin)
        End Sub
    End Class

    Public Class clsTétranyqueRouge
        Inherits clsModèleDegrésJours
        Public Sub New()
            MyBase.New(1, 3, DJ_STANDARD_SIMPLE, 10.5, "Début de l'éclosion|50 % d'éclosion|Fin de l'éclosion|Adultes de 1re génération", _
                       "Start of egg hatch|50 % egg hatch|End of egg hatch|First generation adults", New Single() {55, 100, 150, 280})
        End Sub
        Public Sub PommeTétranyqueRouge(ByVal tMax() As Single, ByVal tMin() As Single, ByRef retour As Array)
            retour = Cumuler(tMax, tMin)
        End Sub
    End Class

    Public Class clsTordeuseBandesObliq
        Inherits clsModèleDegrésJours
        Public Sub New()
            MyBase.New(1, 3, DJ_STANDARD_SIMPLE, 6.1, "Larves hivernantes actives|Début du vol d'été|Début de l'éclosion|Pic de l'éclosion", _
                       "Overwintered larvae active|Start of summer flight|Start of egg hatch|Peak egg hatch", New Single() {60, 550, 755, 950})
        End Sub
        Public Sub PommeTordeuseBandesObliques(ByVal tMax() As Single, ByVal tMin() As Single, ByRef retour As Array)
            retour = Cumuler(tMax, tMin)
        End Sub
    End Class

    Public Class clsTordeuseBandesRouges
        Inherits clsModèleDegrésJours
        Public Sub New()
            MyBase.New(1, 3, DJ_STANDARD_SIMPLE, 7.2, "Début du 1er vol|Pic du 1er vol|Début du 2e vol|Début du 3e vol", _
                       "Start of first flight|Peak of first flight|Start of second flight|Start of third flight", New Single() {30, 80, 500, 950})
        End Sub
        Public Sub PommeTordeuseBandesRouges(ByVal tMax() As Single, ByVal tMin() As Single, ByRef retour As Array)
            retour = Cumuler(tMax, tMin)
        End Sub
    End Class

    Public Class clsTordeuse
        Inherits clsModèleDegrésJours
        Public Sub New()
            MyBase.New(1, 3, DJ_STANDARD_SIMPLE, 6.1, "Début de l'éclosion|Fin de l'éclosion|Début du vol", _
                       "Start of egg hatch|End of egg hatch|Start of flight", New Single() {80, 200, 560})
        End Sub
        Public Sub PommeTordeuse(ByVal tMax() As Single, ByVal tMin() As Single, ByRef retour As Array)
            retour = Cumuler(tMax, tMin)
        End Sub
    End Class

    ''' <summary>Its stades are ranges: the min array holds the thresholds, the max array their upper ends.</summary>
    Public Class clsTordOrientPêcherMich
        Inherits clsModèleDegrésJours
        Private ReadOnly mSeuilsMax() As Single = {97, 139, 236, 292, 528, 792, 833, 1056}
        Public Sub New()
            MyBase.New(1, 4, DJ_SINUS_SIMPLE, 7.2, "Émergence des adultes (1re gén.)|Premiers œufs|Pic d'émergence (1re gén.)|Pic de ponte (1re gén.)|Émergence des adultes (2e gén.)|Pic d'émergence (2e gén.)|Pic de ponte (2e gén.)|Émergence des adultes (3e gén.)", _
                       "First adults (1st gen.)|First eggs|Peak emergence (1st gen.)|Peak egg laying (1st gen.)|First adults (2nd gen.)|Peak emergence (2nd gen.)|Peak egg laying (2nd gen.)|First adults (3rd gen.)", _
                       New Single() {97, 139, 181, 292, 528, 792, 833, 1056})
        End Sub
        Public Shadows Sub StadesValeurs(ByRef valeursMin As Array, ByRef valeursMax As Array)
            valeursMin = mSeuils.Clone() : valeursMax = mSeuilsMax.Clone()
        End Sub
        Public Sub PommeTordOrientPêcherMich(ByVal tMax() As Single, ByVal tMin() As Single, ByRef retour As Array)
            retour = Cumuler(tMax, tMin)
        End Sub
    End Class

    Public Class clsPhénoMcIntoshDJ
        Inherits clsModèleDegrésJours
        Public Sub New()
            MyBase.New(1, 3, DJ_STANDARD_SIMPLE, 5, "Pointe d'argent|Pointe verte|Demi-pouce vert|Bouton serré|Bouton rose|Pleine floraison|Chute des pétales", _
                       "Silver tip|Green tip|Half-inch green|Tight cluster|Pink|Full bloom|Petal fall", New Single() {50, 75, 105, 140, 180, 220, 270})
        End Sub
        Public Sub PommePhénoMcIntoshDJ(ByVal tMax() As Single, ByVal tMin() As Single, ByRef retour As Array)
            retour = Cumuler(tMax, tMin)
        End Sub
    End Class

    Public Class clsCharançonPrune
        Inherits clsModèlePommeStades
        Public ReadOnly Property HeureDébutModèle As Integer = 0
        Public Sub New()
            MyBase.New(0, 0, "Fin de la ponte", "End of egg laying", New Single() {171})
        End Sub
        ''' <summary>
        ''' Per hour: activity (%) from the mean temperature and egg-laying activity (%). Example:
        ''' 21 °C gives 100 %, 15.5 °C 50 %; laying is 0 before petal fall and once 171 degree-days
        ''' base 10 have passed since.
        ''' </summary>
        Public Sub PommeCharançonPrune(ByVal dates() As Date, ByVal tMax() As Single, ByVal tMin() As Single, ByVal tMoy() As Single, ByRef activité As Array, ByRef indicePonte As Array)
            Dim act(UBound(tMoy)) As Single, ponte(UBound(tMoy)) As Single
            Dim dj5 As Single = 0, dj10 As Single = 0
            For i As Integer = 0 To UBound(tMoy)
                Dim t As Single = tMoy(i)
                If EstManquant(t) AndAlso Not EstManquant(tMax(i)) AndAlso Not EstManquant(tMin(i)) Then t = (tMax(i) + tMin(i)) / 2
                If Not EstManquant(t) Then
                    act(i) = Math.Max(0, Math.Min(100, 100 * (t - 10) / (21 - 10)))
                    dj5 += Math.Max(0, t - 5) / 24
                    If dj5 >= 270 Then dj10 += Math.Max(0, t - 10) / 24
                End If
                If dj5 >= 270 Then ponte(i) = act(i) * Math.Max(0, 1 - dj10 / mSeuils(0))
            Next i
            activité = act : indicePonte = ponte
        End Sub
    End Class

    Public Class clsTavelureMills
        Inherits clsModèlePommeStades
        Public ReadOnly Property HeureDébutModèle As Integer = 0
        Public Sub New()
            MyBase.New(1, 4, "Infection légère|Infection moyenne|Infection élevée", "Light infection|Moderate infection|Heavy infection", New Single() {1, 2, 3})
        End Sub
        ''' <summary>
        ''' One row per infection period (1 light, 2 moderate, 3 heavy): the code (N, P or M), the
        ''' start hour, wet hours, mean temperature and rain. Example: 15 wet hours at 10 °C is light.
        ''' No period leaves the arrays empty.
        ''' </summary>
        Public Sub PommeTavelureMillsDétailsPériodesInfection(ByVal codes() As String, ByVal dates() As Date, ByVal tMoy() As Single, ByVal humRel() As Single, ByVal précip() As Single, _
                                                              ByRef codesRetour() As String, ByRef débuts() As Date, ByRef nbHeures() As Short, ByRef tMoyRetour() As Single, ByRef précipRetour() As Single, ByRef valeurs() As Short)
            Dim lCodes As New List(Of String), lDébuts As New List(Of Date), lHeures As New List(Of Short)
            Dim lTemp As New List(Of Single), lPrécip As New List(Of Single), lValeurs As New List(Of Short)
            For Each période As Integer() In PériodesMouillure(humRel, précip)
                Dim heures As Integer = 0, nbTemp As Integer = 0, sommeTemp As Single = 0, pluie As Single = 0
                For i As Integer = période(0) To période(1)
                    pluie += Math.Max(0, précip(i))
                    If EstMouillée(humRel, précip, i) Then
                        heures += 1
                        If Not EstManquant(tMoy(i)) Then nbTemp += 1 : sommeTemp += tMoy(i)
                    End If
                Next i
                Dim légère, moyenne, élevée, révisée As Single
                If nbTemp = 0 OrElse Not SeuilsMills(sommeTemp / nbTemp, légère, moyenne, élevée, révisée) Then Continue For
                Dim sévérité As Short = CShort(If(heures >= élevée, 3, If(heures >= moyenne, 2, If(heures >= légère, 1, 0))))
                If sévérité = 0 Then Continue For
                lCodes.Add(CodeRésumé(codes, période(0), période(1))) : lDébuts.Add(dates(période(0))) : lHeures.Add(CShort(heures))
                lTemp.Add(sommeTemp / nbTemp) : lPrécip.Add(pluie) : lValeurs.Add(sévérité)
            Next période
            codesRetour = lCodes.ToArray() : débuts = lDébuts.ToArray() : nbHeures = lHeures.ToArray()
            tMoyRetour = lTemp.ToArray() : précipRetour = lPrécip.ToArray() : valeurs = lValeurs.ToArray()
        End Sub
    End Class

    Public Class clsTavelureAacIrda
        Inherits clsModèlePommeStades
        Public ReadOnly Property HeureDébutModèle As Integer = 0
        Public Sub New()
            MyBase.New(1, 4, "Sévérité minimum|Infection légère|Infection moyenne|Infection élevée", "Minimum severity|Light infection|Moderate infection|Heavy infection", New Single() {1, 2, 3, 4})
        End Sub
        ''' <summary>
        ''' Per hour: for an hour inside a wetness period, its start (date, hour and minute of the
        ''' rain), and so far its wet hours, mean temperature, rain and infection index (0 to 4);
        ''' outside, 30 Dec 1899 and zeros. Example: 11 wet hours at 10 °C give 1, 14 give 2.
        ''' </summary>
        Public Sub PommeTavelureAacIrdaDétailsPériodesInfection2(ByVal dates() As Date, ByVal tMax() As Single, ByVal tMin() As Single, ByVal tMoy() As Single, ByVal humRel() As Single, ByVal précip() As Single, ByVal hreMinDébutPluie() As Short, _
                                                                 ByRef débuts() As Date, ByRef nbHeures() As Single, ByRef tMoyRetour() As Single, ByRef précipRetour() As Single, ByRef valeurs() As Single)
            Dim n As Integer = UBound(dates)
            ReDim débuts(n) : ReDim nbHeures(n) : ReDim tMoyRetour(n) : ReDim précipRetour(n) : ReDim valeurs(n)
            For i As Integer = 0 To n
                débuts(i) = Date.FromOADate(0)
            Next i
            For Each période As Integer() In PériodesMouillure(humRel, précip)
                Dim début As Date = dates(période(0))
                Dim hm As Integer = If(hreMinDébutPluie Is Nothing, -1, hreMinDébutPluie(période(0)))
                If hm >= 0 AndAlso hm < 2400 AndAlso hm Mod 100 < 60 Then
                    début = début.Date.AddHours(hm \ 100).AddMinutes(hm Mod 100)
                    If début > dates(période(0)) Then début = début.AddDays(-1)
                End If
                Dim heures As Integer = 0, nbTemp As Integer = 0, sommeTemp As Single = 0, pluie As Single = 0
                For i As Integer = période(0) To période(1)
                    pluie += Math.Max(0, précip(i))
                    If EstMouillée(humRel, précip, i) Then
                        heures += 1
                        If Not EstManquant(tMoy(i)) Then nbTemp += 1 : sommeTemp += tMoy(i)
                    End If
                    débuts(i) = début : nbHeures(i) = heures : précipRetour(i) = pluie
                    If nbTemp > 0 Then tMoyRetour(i) = sommeTemp / nbTemp : valeurs(i) = IndiceInfection(heures, tMoyRetour(i))
                Next i
            Next période
        End Sub
        ''' <summary>0 to 1 up to the revised hours, then 1 to 4 through Mills' light, moderate and heavy hours.</summary>
        Private Shared Function IndiceInfection(ByVal heures As Single, ByVal tMoy As Single) As Single
            Dim légère, moyenne, élevée, révisée As Single
            If Not SeuilsMills(tMoy, légère, moyenne, élevée, révisée) Then Return 0
            Dim bornes() As Single = {0, révisée, légère, moyenne, élevée}
            For k As Integer = 1 To 4
                If heures < bornes(k) Then Return (k - 1) + (heures - bornes(k - 1)) / (bornes(k) - bornes(k - 1))
            Next k
            Return 4
        End Function
    End Class

    Public Class clsTavelureStArnaud
        Inherits clsModèlePomme
        Public ReadOnly Property HeureDébutModèle As Integer = 0
        Public Sub New()
            MyBase.New(1, 4)
        End Sub
        ''' <summary>
        ''' One row per day (code N, P or M, the date, % empty asci) from the hourly weather. The
        ''' inoculum density is not used.
        ''' </summary>
        Public Sub PommeTavelureStArnaud(ByVal codes() As String, ByVal dates() As Date, ByVal tMax() As Single, ByVal tMin() As Single, ByVal précip() As Single, _
                                         ByRef codesJour() As String, ByRef datesJour() As Date, ByRef valeurs() As Single, ByVal densité As Single)
            Dim lCodes As New List(Of String), lDates As New List(Of Date), lValeurs As New List(Of Single)
            Dim dj As Double = 0, vides As Single = 0
            Dim début As Integer = 0
            While début <= UBound(dates)
                Dim fin As Integer = début
                While fin < UBound(dates) AndAlso dates(fin + 1).Date = dates(début).Date
                    fin += 1
                End While
                Dim jourMax As Single = Single.MinValue, jourMin As Single = Single.MaxValue, pluie As Single = 0
                For i As Integer = début To fin
                    If Not EstManquant(tMax(i)) Then jourMax = Math.Max(jourMax, tMax(i))
                    If Not EstManquant(tMin(i)) Then jourMin = Math.Min(jourMin, tMin(i))
                    pluie += Math.Max(0, précip(i))
                Next i
                If jourMax >= jourMin Then dj += Math.Max(0, (jourMax + jourMin) / 2)
                If pluie >= 0.2 Then vides = CSng(100 / (1 + Math.Exp(-(dj - 256) / 53)))
                lCodes.Add(CodeRésumé(codes, début, fin)) : lDates.Add(dates(début).Date) : lValeurs.Add(vides)
                début = fin + 1
            End While
            codesJour = lCodes.ToArray() : datesJour = lDates.ToArray() : valeurs = lValeurs.ToArray()
        End Sub
    End Class

    Public Class clsBrunisVasculaire
        Inherits clsModèlePomme
        Public Sub New()
            MyBase.New(0, 0)
        End Sub
        ''' <summary>
        ''' Per day, % of the last 30 days (or of the days so far) that were cool or dull. Example:
        ''' 30 days at 8 °C give 100, at 15 °C and 20 MJ/m2 give 0, at 15 °C and 5 MJ/m2 give 50.
        ''' </summary>
        Public Sub PommeBrunisVasculaire(ByVal tMax() As Single, ByVal tMin() As Single, ByVal radSolaire() As Single, ByRef retour As Array)
            Dim poids(UBound(tMax)) As Single, connu(UBound(tMax)) As Boolean, valeurs(UBound(tMax)) As Single
            For i As Integer = 0 To UBound(tMax)
                connu(i) = Not EstManquant(tMax(i)) AndAlso Not EstManquant(tMin(i))
                If (tMax(i) + tMin(i)) / 2 < 10 Then
                    poids(i) = 1
                ElseIf radSolaire IsNot Nothing AndAlso i <= UBound(radSolaire) AndAlso radSolaire(i) >= 0 AndAlso radSolaire(i) < 10 Then
                    poids(i) = 0.5
                End If
                Dim somme As Single = 0, nb As Integer = 0
                For k As Integer = Math.Max(0, i - 29) To i
                    If connu(k) Then somme += poids(k) : nb += 1
                Next k
                If nb > 0 Then valeurs(i) = 100 * somme / nb
            Next i
            retour = valeurs
        End Sub
    End Class

    Public Class clsCarpocapseDJClass : Inherits clsCarpocapseDJ : End Class
    Public Class clsHoplocampeClass : Inherits clsHoplocampe : End Class
    Public Class clsMineuseMarbréeClass : Inherits clsMineuseMarbrée : End Class
    Public Class clsMoucheClass : Inherits clsMouche : End Class
    Public Class clsNoctuelleFruitVertClass : Inherits clsNoctuelleFruitVert : End Class
    Public Class clsPunaiseTerneClass : Inherits clsPunaiseTerne : End Class
    Public Class clsSésieCornouillerClass : Inherits clsSésieCornouiller : End Class
    Public Class clsTétranyqueRougeClass : Inherits clsTétranyqueRouge : End Class
    Public Class clsTordeuseBandesObliqClass : Inherits clsTordeuseBandesObliq : End Class
    Public Class clsTordeuseBandesRougesClass : Inherits clsTordeuseBandesRouges : End Class
    Public Class clsTordeuseClass : Inherits clsTordeuse : End Class
    Public Class clsTordOrientPêcherMichClass : Inherits clsTordOrientPêcherMich : End Class
    Public Class clsPhénoMcIntoshDJClass : Inherits clsPhénoMcIntoshDJ : End Class
    Public Class clsCharançonPruneClass : Inherits clsCharançonPrune : End Class
    Public Class clsTavelureMillsClass : Inherits clsTavelureMills : End Class
    Public Class clsTavelureAacIrdaClass : Inherits clsTavelureAacIrda : End Class
    Public Class clsTavelureStArnaudClass : Inherits clsTavelureStArnaud : End Class
    Public Class clsBrunisVasculaireClass : Inherits clsBrunisVasculaire : End Class

End Namespace
