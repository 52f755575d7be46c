' Holds the program's translated texts in module-level arrays with two slots each, one per
' language, fills them in one pass, and offers a routine that substitutes values for the |1, |2
' markers some texts carry. InitTraductionTextesEtMessages must run before any slot is read,
' because until then every String slot is Nothing. It writes fixed literals and reads nothing
' else, so calling it again only rewrites the same values. Callers pick a text by indexing an
' array with FRANCAIS or ENGLISH, then pass texts that carry markers through ResolveResString with
' marker and value pairs. A few unit labels are plain language-neutral strings and are set inside
' the same routine.
Option Strict Off
Option Explicit On

''' <summary>
''' Being a Module, its members are shared and reachable unqualified from the rest of the project,
''' so each array below is one process-wide table rather than per-instance state, and a change made
''' by any caller is seen by all others.
''' </summary>
Module ModuleTraduction
    ''' <summary>
    ''' Unit labels are single strings rather than two-slot arrays because the same symbol serves
    ''' both languages; RAP_O_Celsius is the bare symbol while RAP_M_Celsius wraps it in
    ''' parentheses, the form used for column headings.
    ''' </summary>
    Public RAP_O_Celsius As String
    Public RAP_M_Celsius As String
    ''' <summary>
    ''' RAP_M_mm and RAP_M_Pourcentage follow the parenthesised form of RAP_M_Celsius;
    ''' RAP_M_Pourcentage is assigned among the leaf wetness headings rather than beside the other
    ''' units, but still within the same initialisation routine.
    ''' </summary>
    Public RAP_M_mm As String
    Public RAP_M_Pourcentage As String
    ''' <summary>
    ''' Each (1) is a VB upper bound, giving two elements at indices 0 and 1; the initialiser writes
    ''' them through FRANCAIS and ENGLISH, so those two constants must be distinct values within
    ''' 0..1, otherwise an assignment throws IndexOutOfRangeException or the second language
    ''' overwrites the first.
    ''' </summary>
    Public MSG_TEMP_MAX_AIR(1) As String
    Public MSG_TEMP_MIN_AIR(1) As String
    Public MSG_TEMP_MOY_AIR(1) As String
    Public MSG_HUM_REL(1) As String
    Public MSG_PRÉCIP(1) As String
    Public MSG_HRE_DÉBUT_PLUIE(1) As String
    Public MSG_RAD_SOLAIRE(1) As String
    Public MSG_TEMP_AIR_5CM(1) As String
    Public MSG_TEMP_SOL_5CM(1) As String
    Public MSG_TEMP_SOL_10CM(1) As String
    Public MSG_TEMP_SOL_20CM(1) As String
    Public MSG_TEMP_SOL_50CM(1) As String
    Public MSG_VIT_VENT(1) As String
    Public MSG_DIR_VENT(1) As String
    Public MSG_PRESSION_ATMOS(1) As String
    Public MSG_MOUIL_FEUIL_IND_REL(1) As String
    Public MSG_MOUIL_FEUIL_NB_MIN(1) As String
    ''' <summary>
    ''' Full month names, one two-slot array per month; the French forms are lower-case, as French
    ''' writes months, while the English ones are capitalised, so each can be placed mid-sentence as
    ''' it stands.
    ''' </summary>
    Public MOIS_JANVIER(1) As String
    Public MOIS_FÉVRIER(1) As String
    Public MOIS_MARS(1) As String
    Public MOIS_AVRIL(1) As String
    Public MOIS_MAI(1) As String
    Public MOIS_JUIN(1) As String
    Public MOIS_JUILLET(1) As String
    Public MOIS_AOUT(1) As String
    Public MOIS_SEPTEMBRE(1) As String
    Public MOIS_OCTOBRE(1) As String
    Public MOIS_NOVEMBRE(1) As String
    Public MOIS_DÉCEMBRE(1) As String
    ''' <summary>
    ''' Abbreviated month names do not share one shape: short French names such as mars, mai, juin
    ''' and août and English May, June and July stay whole without a period, while the others end in
    ''' one, so their lengths differ from month to month.
    ''' </summary>
    Public MOIS_JANVIER_ABRÉGÉ(1) As String
    Public MOIS_FÉVRIER_ABRÉGÉ(1) As String
    Public MOIS_MARS_ABRÉGÉ(1) As String
    Public MOIS_AVRIL_ABRÉGÉ(1) As String
    Public MOIS_MAI_ABRÉGÉ(1) As String
    Public MOIS_JUIN_ABRÉGÉ(1) As String
    Public MOIS_JUILLET_ABRÉGÉ(1) As String
    Public MOIS_AOUT_ABRÉGÉ(1) As String
    Public MOIS_SEPTEMBRE_ABRÉGÉ(1) As String
    Public MOIS_OCTOBRE_ABRÉGÉ(1) As String
    Public MOIS_NOVEMBRE_ABRÉGÉ(1) As String
    Public MOIS_DÉCEMBRE_ABRÉGÉ(1) As String
    ''' <summary>
    ''' General and error messages; several carry |1 or |2 markers that ResolveResString fills in,
    ''' and the rest are shown as they stand.
    ''' </summary>
    Public MSG_AUCUN_GROUPE_ET_STATION_DANS_CHKLISTBOX(1) As String
    Public MSG_BD_STRUCTURE_NON_RECONNUE(1) As String
    Public MSG_DOSSIER_INEXISTANT(1) As String
    Public MSG_ERREUR(1) As String
    Public MSG_ERREUR_FONCTION_API_WRITEPRIVATEPROFILESTRING(1) As String
    Public MSG_ERREUR_NO(1) As String
    Public MSG_ERREUR_RÉDUIRE_FICHIER_LOG(1) As String
    Public MSG_FICHIER_ACCÈS_REFUSÉ(1) As String
    Public MSG_FICHIER_FORMAT_INCORRECT(1) As String
    Public MSG_FICHIER_FORMAT_NON_RECONNU(1) As String
    Public MSG_FICHIER_INEXISTANT(1) As String
    Public MSG_FICHIER_NE_CONTIENT_PAS_LA_BONNE_ANNÉE(1) As String
    Public ERR_FICHIER_PROTÉGÉ(1) As String
    Public MSG_FICHIER_VIDE(1) As String
    Public MSG_GROUPE_INEXISTANT(1) As String
    Public MSG_GROUPES_INEXISTANTS(1) As String
    Public MSG_INITIALISATION(1) As String
    Public MSG_OK(1) As String
    Public MSG_STATION_INEXISTANTE(1) As String
    Public MSG_STATIONS_INEXISTANTES(1) As String
    Public NOM_STATION_PARENTHÈSES_Msg1(1) As String
    ''' <summary>
    ''' Command-line help is split into five pieces a to e so each can be output separately; d and e
    ''' start with the switch text and a Tab character before the description.
    ''' </summary>
    Public MSG_SYNTAXE_COMMANDE_a(1) As String
    Public MSG_SYNTAXE_COMMANDE_b(1) As String
    Public MSG_SYNTAXE_COMMANDE_c(1) As String
    Public MSG_SYNTAXE_COMMANDE_d(1) As String
    Public MSG_SYNTAXE_COMMANDE_e(1) As String
    Public MSG_SYNTAXE_COMMANDE_PARAMÈTRE_INVALIDE(1) As String
    ''' <summary>
    ''' Six variants of the request to start in configuration mode, each naming a different setting
    ''' that has to be supplied.
    ''' </summary>
    Public MSG_VEUILLEZ_DÉMARRER_Msg1(1) As String
    Public MSG_VEUILLEZ_DÉMARRER_Msg2(1) As String
    Public MSG_VEUILLEZ_DÉMARRER_Msg3(1) As String
    Public MSG_VEUILLEZ_DÉMARRER_Msg4(1) As String
    Public MSG_VEUILLEZ_DÉMARRER_Msg5(1) As String
    Public MSG_VEUILLEZ_DÉMARRER_Msg6(1) As String
    ''' <summary>
    ''' Texts for the weather-data update: progress titles, line-level parsing errors, outcomes of
    ''' automatic value correction and notices about groups or stations not found.
    ''' </summary>
    Public MÀJ_DONNÉES_MÉTÉO(1) As String
    Public MÀJ_LIGNE_NO(1) As String
    Public MÀJ_Msg1(1) As String
    Public MÀJ_Msg2(1) As String
    Public MÀJ_Msg3(1) As String
    Public MÀJ_Msg4(1) As String
    Public MÀJ_Msg5(1) As String
    Public MÀJ_Msg6(1) As String
    Public MÀJ_Msg7(1) As String
    Public MÀJ_Msg8(1) As String
    Public MÀJ_Msg9(1) As String
    Public MÀJ_Msg10(1) As String
    Public MÀJ_Msg11(1) As String
    Public MÀJ_Msg13(1) As String
    Public MÀJ_Msg14(1) As String
    Public MÀJ_Msg15(1) As String
    Public MÀJ_Msg16(1) As String
    Public MÀJ_Msg17(1) As String
    Public MÀJ_Msg18(1) As String
    Public MÀJ_Msg19(1) As String
    Public MÀJ_Msg20(1) As String
    Public MÀJ_Msg21(1) As String
    Public MÀJ_Msg22(1) As String
    Public MÀJ_Msg23(1) As String
    Public MÀJ_Msg24(1) As String
    Public MÀJ_Msg25(1) As String
    Public MÀJ_Msg26(1) As String
    Public MÀJ_Msg27(1) As String
    Public MÀJ_Msg28(1) As String
    Public MÀJ_Msg29(1) As String
    Public MÀJ_Msg30(1) As String
    Public MÀJ_Msg31(1) As String
    Public MÀJ_Msg32(1) As String
    Public MÀJ_Msg33(1) As String
    Public MÀJ_PRÉV_MÉTÉO(1) As String
    Public MÀJ_Msg34(1) As String
    ''' <summary>
    ''' Progress, empty-selection and missing-station texts for the summary report.
    ''' </summary>
    Public PRODUCTION_RAPPORT_SYNTHÈSE(1) As String
    Public RAPPORT_SYNTHÈSE_Msg1(1) As String
    Public RAPPORT_SYNTHÈSE_Msg2(1) As String
    Public RAPPORT_SYNTHÈSE_Msg3(1) As String
    ''' <summary>
    ''' Gap-in-file messages that differ by which markers they take: Msg1 an hour only, Msg2 a date
    ''' and an hour, Msg3 a date only.
    ''' </summary>
    Public ORGANISMBAS_MettreFichCipOuPrvDansTableauA_Msg1(1) As String
    Public ORGANISMBAS_MettreFichCipOuPrvDansTableauA_Msg2(1) As String
    Public ORGANISMBAS_MettreFichCipOuPrvDansTableauA_Msg3(1) As String
    Public ORGANISMBAS_MettreFichPrvDansTableauA_Msg1(1) As String
    Public ORGANISMBAS_MettreFichPrvDansTableauA_Msg2(1) As String
    ''' <summary>
    ''' Summary-report title and the legend fragments that explain the forecast mark, normals and
    ''' the degree-day abbreviation.
    ''' </summary>
    Public RAP_O_RapSyntTitre(1) As String
    Public RAP_O_LégendePrév(1) As String
    Public RAP_O_LégendeNormales(1) As String
    Public RAP_O_LégendeDegJrs(1) As String
    Public CULTUREFRM_optCalculMouillure1(1) As String
    ''' <summary>
    ''' Report column headings, many split into _a, _b, _c and _d parts; read in suffix order each
    ''' set forms the full heading in its own language, so parts are not word-for-word equivalents
    ''' across languages.
    ''' </summary>
    Public RAP_Base(1) As String
    Public RAP_JrMs(1) As String
    Public RAP_O_ActivitéMoy_a(1) As String
    Public RAP_O_ActivitéMoy_b(1) As String
    Public RAP_O_ActivitéPonte_a(1) As String
    Public RAP_O_ActivitéPonte_b(1) As String
    Public RAP_O_ActivitéPonte_c(1) As String
    Public RAP_O_BrunisVas_a(1) As String
    Public RAP_O_BrunisVas_b(1) As String
    Public RAP_O_BrunisVas_c(1) As String
    Public RAP_O_DegrésJoursAbrégé(1) As String
    Public RAP_O_HreDébut_a(1) As String
    Public RAP_O_HreDébut_b(1) As String
    Public RAP_O_HreDébut_c(1) As String
    Public RAP_O_HreFin_a(1) As String
    Public RAP_O_HreFin_b(1) As String
    Public RAP_O_HreFin_c(1) As String
    Public RAP_O_JrMsDébPluie_a(1) As String
    Public RAP_O_JrMsDébPluie_b(1) As String
    Public RAP_O_JrMsDébPluie_c(1) As String
    Public RAP_O_JrMsDébut_a(1) As String
    Public RAP_O_JrMsDébut_b(1) As String
    Public RAP_O_NbHresActivité_a(1) As String
    Public RAP_O_NbHresActivité_b(1) As String
    Public RAP_O_NbHresActivité_c(1) As String
    Public RAP_O_NuitFavorable(1) As String
    Public RAP_O_PériodesDInfection_a(1) As String
    Public RAP_O_PériodesDInfection_b(1) As String
    Public RAP_O_StadesDJcum(1) As String
    Public RAP_Heure_a(1) As String
    Public RAP_Heure_b(1) As String
    Public RAP_M_Préc(1) As String
    Public RAP_M_TempMoy_a(1) As String
    Public RAP_M_TempMoy_b(1) As String
    Public RAP_O_EntêtePériodeInfectionFichTxt(1) As String
    Public RAP_O_HreDébPluieAbrégé_a(1) As String
    Public RAP_O_HreDébPluieAbrégé_b(1) As String
    Public RAP_O_HreDébPluieAbrégé_c(1) As String
    Public RAP_O_HreDébPluieAbrégé_d(1) As String
    Public RAP_O_IndiceInfection_a(1) As String
    Public RAP_O_IndiceInfection_b(1) As String
    Public RAP_O_InfectionEnCours(1) As String
    Public RAP_O_LégendeIndiceInfection(1) As String
    Public RAP_O_PasDInfectionEnCours(1) As String
    Public RAP_O_PérMouillure_a(1) As String
    Public RAP_O_PérMouillure_b(1) As String
    Public RAP_O_PérMouillure_c(1) As String
    Public RAP_O_SévÉlevée(1) As String
    Public RAP_O_Sévérité(1) As String
    Public RAP_O_SévLégère(1) As String
    Public RAP_O_SévMinimum(1) As String
    Public RAP_O_SévMoyenne(1) As String
    ''' <summary>
    ''' Display names of the apple crop and of the pests, diseases and other models that a summary
    ''' report can include.
    ''' </summary>
    Public res_POMMIER(1) As String
    Public res_POMMIER_CARPO(1) As String
    Public res_POMMIER_CHARANPRUNE(1) As String
    Public res_POMMIER_HOPLOCAMPE(1) As String
    Public res_POMMIER_MINEUSEMARB(1) As String
    Public res_POMMIER_MOUCHE(1) As String
    Public res_POMMIER_NOCTUELLEFRUITVERT(1) As String
    Public res_POMMIER_PUNAISETER(1) As String
    Public res_POMMIER_SÉSIECORNOUILLER(1) As String
    Public res_POMMIER_TÉTRAROU(1) As String
    Public res_POMMIER_TORDBANDESOBL(1) As String
    Public res_POMMIER_TORDBANDESROU(1) As String
    Public res_POMMIER_TORD(1) As String
    Public res_POMMIER_TORD_ORIENT_PÊCHER_MICH(1) As String
    Public res_POMMIER_TAV_MILLS(1) As String
    Public res_POMMIER_TAV_STARNAUD(1) As String
    Public res_POMMIER_TAV_AAC_IRDA(1) As String
    Public res_POMMIER_PHÉN_MCINTOSH(1) As String
    Public res_POMMIER_BRUNISSEMENT(1) As String
    ''' <summary>
    ''' Further heading parts for humidity, leaf wetness, wind, empty asci and rain start, following
    ''' the same suffix scheme as the other split headings.
    ''' </summary>
    Public RAP_M_Hum_a(1) As String
    Public RAP_M_Hum_b(1) As String
    Public RAP_M_MouilFeuilIndice_a(1) As String
    Public RAP_M_MouilFeuilIndice_b(1) As String
    Public RAP_M_MouilFeuilIndice_c(1) As String
    Public RAP_M_MouilFeuilMinutes_a(1) As String
    Public RAP_M_MouilFeuilMinutes_b(1) As String
    Public RAP_M_MouilFeuilMinutes_c(1) As String
    Public RAP_M_Météo(1) As String
    Public RAP_M_Vent_a(1) As String
    Public RAP_M_Vent_b(1) As String
    Public RAP_M_Vent_c(1) As String
    Public RAP_O_AsquesVides_a(1) As String
    Public RAP_O_AsquesVides_b(1) As String
    Public RAP_O_HreDébPluie_a(1) As String
    Public RAP_O_HreDébPluie_b(1) As String
    Public RAP_O_HreDébPluie_c(1) As String
    Public RAP_O_HreDébPluie_d(1) As String
    ''' <summary>
    ''' Texts for the weather report and its hourly and daily or monthly variants, including the
    ''' heading that announces the start date of precipitation summation.
    ''' </summary>
    Public PRODUCTION_RAPPORT_MÉTÉO(1) As String
    Public RAPPORT_MÉTÉO_Msg2(1) As String
    Public RAPPORT_MÉTÉO_Msg3(1) As String
    Public RAP_NoJour_a(1) As String
    Public RAP_NoJour_b(1) As String
    Public RAP_M_HOR_TITRE(1) As String
    Public RAP_M_DateDébutCumul(1) As String
    Public RAP_M_TempMax_a(1) As String
    Public RAP_M_TempMax_b(1) As String
    Public RAP_M_TempMin_a(1) As String
    Public RAP_M_TempMin_b(1) As String
    Public RAP_M_Standard(1) As String
    Public RAP_M_Opt(1) As String
    Public RAP_M_PrécCum_a(1) As String
    Public RAP_M_PrécCum_b(1) As String
    Public RAP_M_DegrésJoursCumulé(1) As String

    ''' <summary>
    ''' Returns strResString with each marker replaced, taking strReplacements as consecutive marker
    ''' and value pairs; each pair is applied to the text produced by the previous pair, and since
    ''' the text is passed ByVal the caller's own variable is left unchanged.
    ''' </summary>
    Public Function ResolveResString(ByVal strResString As String, ByVal ParamArray strReplacements() As String) As String

        Dim intCount As Integer
        Dim strMatch As String
        Dim strReplace As String

        ' Step 2 visits only the even positions of the pair list, so the list must hold an even
        ' number of items; with an odd count the last pass reads intCount + 1 past UBound and
        ' throws IndexOutOfRangeException. With no replacements, LBound is 0 and UBound is -1, so
        ' the loop does not run and the text comes back as given.
        For intCount = LBound(strReplacements) To UBound(strReplacements) Step 2
            strMatch = strReplacements(intCount)
            ' Replace runs from position 1 with a count of -1, so every occurrence is changed, and
            ' the Binary comparison makes it case-sensitive. Pairs act in order on already-changed
            ' text: with ("|1","|2") then ("|2","x"), "a |1" becomes "a |2" and then "a x". A
            ' shorter marker also matches the start of a longer one, so "|1" would rewrite the
            ' first two characters of "|10".
            strReplace = strReplacements(intCount + 1)

            ' routine de remplacement de chaîne, utilise le module Strings

            strResString = Replace(strResString, strMatch, strReplace, 1, -1, CompareMethod.Binary)

        Next intCount

        ' Assigning to the function name sets the return value; for example
        ' ResolveResString(MSG_ERREUR_NO(FRANCAIS), "|1", "42") yields "Erreur no 42".
        ResolveResString = strResString

    End Function

    ''' <summary>
    ''' Fills both language slots of the arrays declared above and sets the language-neutral unit
    ''' labels, using only literals; it must be called before any of these texts are read.
    ''' </summary>
    Public Sub InitTraductionTextesEtMessages()
        ' Each entry writes its FRANCAIS slot and then its ENGLISH slot; the two writes target
        ' different indexes, so their order does not change the result.
        MSG_TEMP_MAX_AIR(FRANCAIS) = "Température maximum de l'air"
        MSG_TEMP_MAX_AIR(ENGLISH) = "Maximum Air Temperature"

        MSG_TEMP_MIN_AIR(FRANCAIS) = "Température minimum de l'air"
        MSG_TEMP_MIN_AIR(ENGLISH) = "Minimum Air Temperature"

        MSG_TEMP_MOY_AIR(FRANCAIS) = "Température moyenne de l'air"
        MSG_TEMP_MOY_AIR(ENGLISH) = "Average Air Temperature"

        MSG_HUM_REL(FRANCAIS) = "Humidité relative"
        MSG_HUM_REL(ENGLISH) = "Relative Humidity"

        MSG_PRÉCIP(FRANCAIS) = "Précipitations"
        MSG_PRÉCIP(ENGLISH) = "Precipitations"

        MSG_HRE_DÉBUT_PLUIE(FRANCAIS) = "Heure de début de la pluie"
        MSG_HRE_DÉBUT_PLUIE(ENGLISH) = "Hour for Beginning of Rain"

        MSG_RAD_SOLAIRE(FRANCAIS) = "Radiation solaire"
        MSG_RAD_SOLAIRE(ENGLISH) = "Solar Radiation"

        MSG_TEMP_AIR_5CM(FRANCAIS) = "Température de l'air à 5 cm du sol"
        MSG_TEMP_AIR_5CM(ENGLISH) = "Air Temperature at 5 cm above Ground"

        MSG_TEMP_SOL_5CM(FRANCAIS) = "Température du sol à 5 cm"
        MSG_TEMP_SOL_5CM(ENGLISH) = "Soil Temperature at 5 cm"

        MSG_TEMP_SOL_10CM(FRANCAIS) = "Température du sol à 10 cm"
        MSG_TEMP_SOL_10CM(ENGLISH) = "Soil Temperature at 10 cm"

        MSG_TEMP_SOL_20CM(FRANCAIS) = "Température du sol à 20 cm"
        MSG_TEMP_SOL_20CM(ENGLISH) = "Soil Temperature at 20 cm"

        MSG_TEMP_SOL_50CM(FRANCAIS) = "Température du sol à 50 cm"
        MSG_TEMP_SOL_50CM(ENGLISH) = "Soil Temperature at 50 cm"

        MSG_VIT_VENT(FRANCAIS) = "Vitesse du vent"
        MSG_VIT_VENT(ENGLISH) = "Wind Speed"

        MSG_DIR_VENT(FRANCAIS) = "Direction du vent"
        MSG_DIR_VENT(ENGLISH) = "Wind Direction"

        MSG_PRESSION_ATMOS(FRANCAIS) = "Pression atmosphérique"
        MSG_PRESSION_ATMOS(ENGLISH) = "Atmospheric Pressure"

        MSG_MOUIL_FEUIL_IND_REL(FRANCAIS) = "Mouillure du feuillage (indice relatif)"
        MSG_MOUIL_FEUIL_IND_REL(ENGLISH) = "Leaf Wetness (Relative Index)"

        MSG_MOUIL_FEUIL_NB_MIN(FRANCAIS) = "Mouillure du feuillage (nombre de minutes au-dessus du seuil)"
        MSG_MOUIL_FEUIL_NB_MIN(ENGLISH) = "Leaf Wetness (Number of Minutes over Treshold)"

        ' Month names are filled in calendar order, January to December, first in full and then
        ' abbreviated.
        MOIS_JANVIER(FRANCAIS) = "janvier"
        MOIS_JANVIER(ENGLISH) = "January"

        MOIS_FÉVRIER(FRANCAIS) = "février"
        MOIS_FÉVRIER(ENGLISH) = "February"

        MOIS_MARS(FRANCAIS) = "mars"
        MOIS_MARS(ENGLISH) = "March"

        MOIS_AVRIL(FRANCAIS) = "avril"
        MOIS_AVRIL(ENGLISH) = "April"

        MOIS_MAI(FRANCAIS) = "mai"
        MOIS_MAI(ENGLISH) = "May"

        MOIS_JUIN(FRANCAIS) = "juin"
        MOIS_JUIN(ENGLISH) = "June"

        MOIS_JUILLET(FRANCAIS) = "juillet"
        MOIS_JUILLET(ENGLISH) = "July"

        MOIS_AOUT(FRANCAIS) = "août"
        MOIS_AOUT(ENGLISH) = "August"

        MOIS_SEPTEMBRE(FRANCAIS) = "septembre"
        MOIS_SEPTEMBRE(ENGLISH) = "September"

        MOIS_OCTOBRE(FRANCAIS) = "octobre"
        MOIS_OCTOBRE(ENGLISH) = "October"

        MOIS_NOVEMBRE(FRANCAIS) = "novembre"
        MOIS_NOVEMBRE(ENGLISH) = "November"

        MOIS_DÉCEMBRE(FRANCAIS) = "décembre"
        MOIS_DÉCEMBRE(ENGLISH) = "December"

        ' The French abbreviations end in a period only where the word is actually shortened,
        ' which is why mars, mai, juin and août are left whole.
        MOIS_JANVIER_ABRÉGÉ(FRANCAIS) = "janv."
        MOIS_JANVIER_ABRÉGÉ(ENGLISH) = "Jan."

        MOIS_FÉVRIER_ABRÉGÉ(FRANCAIS) = "févr."
        MOIS_FÉVRIER_ABRÉGÉ(ENGLISH) = "Feb."

        MOIS_MARS_ABRÉGÉ(FRANCAIS) = "mars"
        MOIS_MARS_ABRÉGÉ(ENGLISH) = "Mar."

        MOIS_AVRIL_ABRÉGÉ(FRANCAIS) = "avr."
        MOIS_AVRIL_ABRÉGÉ(ENGLISH) = "Apr."

        MOIS_MAI_ABRÉGÉ(FRANCAIS) = "mai"
        MOIS_MAI_ABRÉGÉ(ENGLISH) = "May"

        MOIS_JUIN_ABRÉGÉ(FRANCAIS) = "juin"
        MOIS_JUIN_ABRÉGÉ(ENGLISH) = "June"

        MOIS_JUILLET_ABRÉGÉ(FRANCAIS) = "juil."
        MOIS_JUILLET_ABRÉGÉ(ENGLISH) = "July"

        MOIS_AOUT_ABRÉGÉ(FRANCAIS) = "août"
        MOIS_AOUT_ABRÉGÉ(ENGLISH) = "Aug."

        MOIS_SEPTEMBRE_ABRÉGÉ(FRANCAIS) = "sept."
        MOIS_SEPTEMBRE_ABRÉGÉ(ENGLISH) = "Sept."

        MOIS_OCTOBRE_ABRÉGÉ(FRANCAIS) = "oct."
        MOIS_OCTOBRE_ABRÉGÉ(ENGLISH) = "Oct."

        MOIS_NOVEMBRE_ABRÉGÉ(FRANCAIS) = "nov."
        MOIS_NOVEMBRE_ABRÉGÉ(ENGLISH) = "Nov."

        MOIS_DÉCEMBRE_ABRÉGÉ(FRANCAIS) = "déc."
        MOIS_DÉCEMBRE_ABRÉGÉ(ENGLISH) = "Dec."

        ' Two CrLf pairs leave one blank line between the two paragraphs. The |1 marker appears
        ' twice, and both occurrences receive the same year in a single ResolveResString pair,
        ' because Replace runs with a count of -1.
        MSG_AUCUN_GROUPE_ET_STATION_DANS_CHKLISTBOX(FRANCAIS) = "Il n'y a pas de groupe ni de stations météo pour l'année |1 dans la base de données de CIPRA." & ControlChars.CrLf & ControlChars.CrLf & "Veuillez démarrer CIPRA et ajouter des groupes et/ou activer des stations météo pour l'année |1."
        MSG_AUCUN_GROUPE_ET_STATION_DANS_CHKLISTBOX(ENGLISH) = "Il n'y a pas de groupe ni de stations météo pour l'année |1 dans la base de données de CIPRA." & ControlChars.CrLf & ControlChars.CrLf & "Veuillez démarrer CIPRA et ajouter des groupes et/ou activer des stations météo pour l'année |1."

        MSG_BD_STRUCTURE_NON_RECONNUE(FRANCAIS) = "Structure de base de données non reconnue."
        MSG_BD_STRUCTURE_NON_RECONNUE(ENGLISH) = "Database structure not recognized."

        MSG_DOSSIER_INEXISTANT(FRANCAIS) = "Ce dossier n'existe pas."
        MSG_DOSSIER_INEXISTANT(ENGLISH) = "Ce dossier n'existe pas."

        MSG_ERREUR(FRANCAIS) = "Erreur!"
        MSG_ERREUR(ENGLISH) = "Error!"

        MSG_ERREUR_FONCTION_API_WRITEPRIVATEPROFILESTRING(FRANCAIS) = "Impossible d'écrire dans le fichier."
        MSG_ERREUR_FONCTION_API_WRITEPRIVATEPROFILESTRING(ENGLISH) = "Impossible d'écrire dans le fichier."

        ' The |1 marker takes the error number, so the pair ("|1","53") gives "Erreur no 53" in
        ' one slot and "Error no. 53" in the other.
        MSG_ERREUR_NO(FRANCAIS) = "Erreur no |1"
        MSG_ERREUR_NO(ENGLISH) = "Error no. |1"

        ' The underscore continues the statement over several source lines, and the ampersands
        ' join the literals and line breaks into one string before it is assigned.
        MSG_ERREUR_RÉDUIRE_FICHIER_LOG(FRANCAIS) = _
        "CIPRA-Pommier Automatique a tenté de réduire la taille du fichier |1." _
        & ControlChars.CrLf & ControlChars.CrLf & _
        "Une erreur est survenue."
        MSG_ERREUR_RÉDUIRE_FICHIER_LOG(ENGLISH) = _
        "CIPRA-Pommier Automatique a tenté de réduire la taille du fichier |1." _
        & ControlChars.CrLf & ControlChars.CrLf & _
        "Une erreur est survenue."

        MSG_FICHIER_ACCÈS_REFUSÉ(FRANCAIS) = "L'accès au fichier est refusé. Le fichier est utilisé par un autre utilisateur ou par un autre programme."
        MSG_FICHIER_ACCÈS_REFUSÉ(ENGLISH) = "Access to file is denied. File is being used by another user or program."

        MSG_FICHIER_FORMAT_INCORRECT(FRANCAIS) = "Format de fichier incorrect."
        MSG_FICHIER_FORMAT_INCORRECT(ENGLISH) = "Incorrect file format."

        MSG_FICHIER_FORMAT_NON_RECONNU(FRANCAIS) = "Format de fichier non reconnu."
        MSG_FICHIER_FORMAT_NON_RECONNU(ENGLISH) = "Unrecognized file format."

        MSG_FICHIER_INEXISTANT(FRANCAIS) = "Le fichier n'existe pas."
        MSG_FICHIER_INEXISTANT(ENGLISH) = "The file does not exist."

        ' This message needs two pairs: |1 for the year found in the file and |2 for the folder
        ' name.
        MSG_FICHIER_NE_CONTIENT_PAS_LA_BONNE_ANNÉE(FRANCAIS) = "Le fichier contient des données de l'année |1. Le fichier est endommagé ou ne devrait pas être dans le dossier |2."
        MSG_FICHIER_NE_CONTIENT_PAS_LA_BONNE_ANNÉE(ENGLISH) = "The file contains data from the year |1. File is corrupted or should not be in the |2 folder."

        ERR_FICHIER_PROTÉGÉ(FRANCAIS) = "Le fichier est protégé (lecture seulement)."
        ERR_FICHIER_PROTÉGÉ(ENGLISH) = "The file is protected (read only)."

        MSG_FICHIER_VIDE(FRANCAIS) = "Le fichier ne contient pas de données."
        MSG_FICHIER_VIDE(ENGLISH) = "File is empty."

        MSG_GROUPE_INEXISTANT(FRANCAIS) = "Ce groupe n'est pas dans la base de données de CIPRA, ou ne contient pas de station météo pour l'année |1." & ControlChars.CrLf & ControlChars.CrLf & _
                                          "Veuillez désélectionner ce groupe, ou démarrer CIPRA et ajouter ce groupe et/ou activer des stations météo pour l'année |1."
        MSG_GROUPE_INEXISTANT(ENGLISH) = "Ce groupe n'est pas dans la base de données de CIPRA, ou ne contient pas de station météo pour l'année |1." & ControlChars.CrLf & ControlChars.CrLf & _
                                          "Veuillez désélectionner ce groupe, ou démarrer CIPRA et ajouter ce groupe et/ou activer des stations météo pour l'année |1."

        MSG_GROUPES_INEXISTANTS(FRANCAIS) = _
        "Ces groupes ne sont pas dans la base de données de CIPRA, ou ne contiennent pas de station météo pour l'année |1." _
        & ControlChars.CrLf & ControlChars.CrLf & _
        "Veuillez désélectionner ces groupes, ou démarrer CIPRA et ajouter ces groupes et/ou activer des stations météo pour l'année |1."
        MSG_GROUPES_INEXISTANTS(ENGLISH) = _
        "Ces groupes ne sont pas dans la base de données de CIPRA, ou ne contiennent pas de station météo pour l'année |1." & ControlChars.CrLf & ControlChars.CrLf & _
        "Veuillez désélectionner ces groupes, ou démarrer CIPRA et ajouter ces groupes et/ou activer des stations météo pour l'année |1."

        MSG_INITIALISATION(FRANCAIS) = "Initialisation..."
        MSG_INITIALISATION(ENGLISH) = "Initialisation..."

        MSG_OK(FRANCAIS) = "Ok!"
        MSG_OK(ENGLISH) = "Ok!"

        MSG_STATION_INEXISTANTE(FRANCAIS) = "Cette station météo n'est pas dans la base de données de CIPRA, ou n'est pas activée pour l'année |1." & ControlChars.CrLf & ControlChars.CrLf & _
                                            "Veuillez désélectionner cette station, ou démarrer CIPRA et ajouter cette station et/ou activer cette station pour l'année |1."
        MSG_STATION_INEXISTANTE(ENGLISH) = "Cette station météo n'est pas dans la base de données de CIPRA, ou n'est pas activée pour l'année |1." & ControlChars.CrLf & ControlChars.CrLf & _
                                            "Veuillez désélectionner cette station, ou démarrer CIPRA et ajouter cette station et/ou activer cette station pour l'année |1."

        MSG_STATIONS_INEXISTANTES(FRANCAIS) = "Ces stations météo ne sont pas dans la base de données de CIPRA, ou ne sont pas activées pour l'année |1." & ControlChars.CrLf & ControlChars.CrLf & _
                                              "Veuillez désélectionner ces stations, ou démarrer CIPRA et ajouter ces stations et/ou activer ces stations pour l'année |1."
        MSG_STATIONS_INEXISTANTES(ENGLISH) = "Ces stations météo ne sont pas dans la base de données de CIPRA, ou ne sont pas activées pour l'année |1." & ControlChars.CrLf & ControlChars.CrLf & _
                                             "Veuillez désélectionner ces stations, ou démarrer CIPRA et ajouter ces stations et/ou activer ces stations pour l'année |1."

        ' Wraps a station name in parentheses through its |1 marker, so it can follow another
        ' message.
        NOM_STATION_PARENTHÈSES_Msg1(FRANCAIS) = "(station |1)"
        NOM_STATION_PARENTHÈSES_Msg1(ENGLISH) = "(station |1)"

        MSG_SYNTAXE_COMMANDE_a(FRANCAIS) = "Syntaxe :"
        MSG_SYNTAXE_COMMANDE_a(ENGLISH) = "Syntax:"

        MSG_SYNTAXE_COMMANDE_b(FRANCAIS) = _
        "CipraPommierAutomatique[.exe] [/a] [/?]"
        MSG_SYNTAXE_COMMANDE_b(ENGLISH) = _
        "CipraPommierAutomatique[.exe] [/a] [/?]"

        MSG_SYNTAXE_COMMANDE_c(FRANCAIS) = "Paramètres :"
        MSG_SYNTAXE_COMMANDE_c(ENGLISH) = "Parameters:"

        ' The Tab after each switch separates the switch from its description inside a single
        ' string.
        MSG_SYNTAXE_COMMANDE_d(FRANCAIS) = "/a" & ControlChars.Tab & " Mise à jour automatique des données météo et des prévisions météo, production des rapports, puis fermeture de l'application."
        MSG_SYNTAXE_COMMANDE_d(ENGLISH) = "/a" & ControlChars.Tab & " Mise à jour automatique des données météo et des prévisions météo, production des rapports, puis fermeture de l'application."

        MSG_SYNTAXE_COMMANDE_e(FRANCAIS) = "/?" & ControlChars.Tab & " Affiche de l'aide sur la commande."
        MSG_SYNTAXE_COMMANDE_e(ENGLISH) = "/?" & ControlChars.Tab & " Affiche de l'aide sur la commande."

        ' The |1 marker receives the command-line argument that was rejected.
        MSG_SYNTAXE_COMMANDE_PARAMÈTRE_INVALIDE(FRANCAIS) = "Paramètre invalide : |1"
        MSG_SYNTAXE_COMMANDE_PARAMÈTRE_INVALIDE(ENGLISH) = "Invalid parameter: |1"

        MSG_VEUILLEZ_DÉMARRER_Msg1(FRANCAIS) = _
        "Veuillez démarrer le logiciel en mode configuration et indiquer l'emplacement des fichiers Cipra.ini et Cipra.mdb."
        MSG_VEUILLEZ_DÉMARRER_Msg1(ENGLISH) = _
        "Veuillez démarrer le logiciel en mode configuration et indiquer l'emplacement des fichiers Cipra.ini et Cipra.mdb."

        MSG_VEUILLEZ_DÉMARRER_Msg2(FRANCAIS) = "Veuillez démarrer le logiciel en mode configuration et indiquer l'emplacement des dossiers «année» contenant les fichiers de données météo."
        MSG_VEUILLEZ_DÉMARRER_Msg2(ENGLISH) = "Veuillez démarrer le logiciel en mode configuration et indiquer l'emplacement des dossiers «année» contenant les fichiers de données météo."

        MSG_VEUILLEZ_DÉMARRER_Msg3(FRANCAIS) = "Veuillez démarrer le logiciel en mode configuration et indiquer l'emplacement des fichiers de normales."
        MSG_VEUILLEZ_DÉMARRER_Msg3(ENGLISH) = "Veuillez démarrer le logiciel en mode configuration et indiquer l'emplacement des fichiers de normales."

        MSG_VEUILLEZ_DÉMARRER_Msg4(FRANCAIS) = "Veuillez démarrer le logiciel en mode configuration et sélectionner les stations météo."
        MSG_VEUILLEZ_DÉMARRER_Msg4(ENGLISH) = "Veuillez démarrer le logiciel en mode configuration et sélectionner les stations météo."

        MSG_VEUILLEZ_DÉMARRER_Msg5(FRANCAIS) = "Veuillez démarrer le logiciel en mode configuration et indiquer l'emplacement ainsi que le nom de fichier pour le rapport synthèse."
        MSG_VEUILLEZ_DÉMARRER_Msg5(ENGLISH) = "Veuillez démarrer le logiciel en mode configuration et indiquer l'emplacement ainsi que le nom de fichier pour le rapport synthèse."

        MSG_VEUILLEZ_DÉMARRER_Msg6(FRANCAIS) = "Veuillez démarrer le logiciel en mode configuration et indiquer l'emplacement ainsi que le nom de fichier pour le rapport météo."
        MSG_VEUILLEZ_DÉMARRER_Msg6(ENGLISH) = "Veuillez démarrer le logiciel en mode configuration et indiquer l'emplacement ainsi que le nom de fichier pour le rapport météo."

        '*****************************************************************************

        MÀJ_DONNÉES_MÉTÉO(FRANCAIS) = "Mise à jour des données météorologiques..."
        MÀJ_DONNÉES_MÉTÉO(ENGLISH) = "Updating of meteorological data..."

        MÀJ_LIGNE_NO(FRANCAIS) = "Ligne |1 : "
        MÀJ_LIGNE_NO(ENGLISH) = "Line |1: "

        MÀJ_Msg1(FRANCAIS) = "Ligne non trouvée: "
        MÀJ_Msg1(ENGLISH) = "Line not found: "

        ' The |2 marker sits directly before a literal h00, so only the hour number should be
        ' supplied: "14" gives "14h00".
        MÀJ_Msg2(FRANCAIS) = _
        "Le fichier de CIPRA contient des données pour le |1 à |2h00. Il est impossible d'ajouter plus de données météorologiques pour cette année."
        MÀJ_Msg2(ENGLISH) = _
        "The CIPRA file contains data for |1 at |2h00. It is not possible to add more meteorological data for this year."

        MÀJ_Msg3(FRANCAIS) = "Il n'y a pas de nouvelles données météorologiques à ajouter pour cette station."
        MÀJ_Msg3(ENGLISH) = "There is no new meteorological data to add from this station."

        MÀJ_Msg4(FRANCAIS) = "Les nouvelles données météorologiques de cette station ne seront pas entièrement intégrées au fichier de CIPRA."
        MÀJ_Msg4(ENGLISH) = "The new meteorological data for this station will not be integrated completely into CIPRA file."

        MÀJ_Msg5(FRANCAIS) = "Les données vont être créées en faisant la moyenne des données de l'heure précédente et de l'heure suivante."
        MÀJ_Msg5(ENGLISH) = "The missing data will be created by averaging the previous and the following hour data."

        ' The day goes in |1 and the hour number in |2, with the h00 suffix already written in the
        ' text.
        MÀJ_Msg6(FRANCAIS) = "Le fichier ne contient pas les données météorologiques du jour |1 à |2h00."
        MÀJ_Msg6(ENGLISH) = "The file does not contain meteorological data for day |1 |2h00."

        MÀJ_Msg7(FRANCAIS) = "Le jour de l'année est invalide."
        MÀJ_Msg7(ENGLISH) = "Day of year is invalid."

        MÀJ_Msg8(FRANCAIS) = "L'heure est invalide."
        MÀJ_Msg8(ENGLISH) = "Hour is invalid."

        MÀJ_Msg9(FRANCAIS) = "Une ou plusieurs valeurs sont invalides."
        MÀJ_Msg9(ENGLISH) = "One or more values are invalid."

        MÀJ_Msg10(FRANCAIS) = "L'année, le jour ou l'heure de la ligne |1 ne suit pas les données de la ligne |2."
        MÀJ_Msg10(ENGLISH) = "The year, day or hour in line |1 does not follow the data in the line |2."

        MÀJ_Msg11(FRANCAIS) = "La ligne est invalide."
        MÀJ_Msg11(ENGLISH) = "Invalid line."

        ' Four markers: |1 a label, then three values; the correction advice after the second line
        ' break is fixed text.
        MÀJ_Msg13(FRANCAIS) = _
        "|1 : |2, |3 et |4" & ControlChars.CrLf & _
        "Il semble y avoir une trop grande variation entre les valeurs." & ControlChars.CrLf & _
        "Veuillez démarrer CIPRA, afficher le graphique puis corriger les valeurs en utilisant la grille de correction."
        MÀJ_Msg13(ENGLISH) = _
        "|1: |2, |3 and |4" & ControlChars.CrLf & _
        "There seems to be too much variation between the values." & ControlChars.CrLf & _
        "Veuillez démarrer CIPRA, afficher le graphique puis corriger les valeurs en utilisant la grille de correction."

        MÀJ_Msg14(FRANCAIS) = "Erreur inattendue."
        MÀJ_Msg14(ENGLISH) = "Unexpected error."

        MÀJ_Msg15(FRANCAIS) = "Valeur invalide."
        MÀJ_Msg15(ENGLISH) = "Invalid value."

        ' Messages 16 to 20 each name a different reason why an automatic correction could not be
        ' made, and Msg21 reports that it was made.
        MÀJ_Msg16(FRANCAIS) = "CIPRA-Pommier Automatique ne peut pas faire la correction parce qu'il n'y a pas de valeur précédente."
        MÀJ_Msg16(ENGLISH) = "CIPRA-Pommier Automatique cannot make the correction because there is no previous value."

        MÀJ_Msg17(FRANCAIS) = "CIPRA-Pommier Automatique ne peut pas faire la correction parce qu'il n'y a pas de valeur précédente valide."
        MÀJ_Msg17(ENGLISH) = "CIPRA-Pommier Automatique cannot make the correction because there is no valid previous value."

        MÀJ_Msg18(FRANCAIS) = "CIPRA-Pommier Automatique ne peut pas faire la correction parce qu'il n'y a pas de valeur suivante."
        MÀJ_Msg18(ENGLISH) = "CIPRA-Pommier Automatique cannot make the correction because there is no next value."

        MÀJ_Msg19(FRANCAIS) = "CIPRA-Pommier Automatique ne peut pas faire la correction parce qu'il n'y a pas de valeur suivante valide."
        MÀJ_Msg19(ENGLISH) = "CIPRA-Pommier Automatique cannot make the correction because there is no valid next value."

        ' The three-hour limit is written into the text as a literal, not supplied through a
        ' marker.
        MÀJ_Msg20(FRANCAIS) = "CIPRA-Pommier Automatique ne peut pas faire la correction parce qu'il y a plus de 3 heures d'écart entre la valeur précédente valide et la valeur suivante valide."
        MÀJ_Msg20(ENGLISH) = "CIPRA-Pommier Automatique cannot make the correction because there is a difference of over 3 hours between the valid previous value and the valid next value."

        MÀJ_Msg21(FRANCAIS) = "CIPRA-Pommier Automatique a fait la correction."
        MÀJ_Msg21(ENGLISH) = "CIPRA-Pommier Automatique has made the correction."

        MÀJ_Msg22(FRANCAIS) = "La valeur est invalide."
        MÀJ_Msg22(ENGLISH) = "Invalid value."

        MÀJ_Msg23(FRANCAIS) = "Nouvelle valeur"
        MÀJ_Msg23(ENGLISH) = "New value"

        ' The |1 marker appears twice, once as the upper bound and once as the reset value, so one
        ' pair fills both.
        MÀJ_Msg24(FRANCAIS) = "Les valeurs entre -5 et |1 sont ramenées à |1."
        MÀJ_Msg24(ENGLISH) = "Values between -5 and |1 are reset to |1."

        ' Unlike Msg24, these bounds and the reset value are literal text with no marker.
        MÀJ_Msg25(FRANCAIS) = "Les valeurs entre 103 et 110 sont ramenées à 100."
        MÀJ_Msg25(ENGLISH) = "Values between 103 and 110 are reset to 100."

        MÀJ_Msg26(FRANCAIS) = "Les valeurs entre -10 et 0 sont ramenées à 0."
        MÀJ_Msg26(ENGLISH) = "Values between -10 and 0 are reset to 0."

        ' The |1 marker takes a label and |2 the value judged very high; the correction advice
        ' that follows is fixed text.
        MÀJ_Msg27(FRANCAIS) = _
        "|1 : |2" & ControlChars.CrLf & _
        "La valeur est très élevée." & ControlChars.CrLf & _
        "Veuillez démarrer CIPRA, afficher le graphique puis corriger la valeur en utilisant la grille de correction."
        MÀJ_Msg27(ENGLISH) = _
        "|1: |2" & ControlChars.CrLf & _
        "The value is very high." & ControlChars.CrLf & _
        "Veuillez démarrer CIPRA, afficher le graphique puis corriger la valeur en utilisant la grille de correction."

        MÀJ_Msg28(FRANCAIS) = "Corrigez le fichier puis redémarrez le logiciel."
        MÀJ_Msg28(ENGLISH) = "Corrigez le fichier puis redémarrez le logiciel."

        ' The two markers take the start and end of the date range for which the file holds no
        ' data.
        MÀJ_Msg29(FRANCAIS) = "Le fichier ne contient pas de données entre le |1 et le |2."
        MÀJ_Msg29(ENGLISH) = "The file contains no data between |1 and |2."

        ' The group name is inserted between single quotes through the |1 marker.
        MÀJ_Msg30(FRANCAIS) = _
        "Il n'y a pas de groupe '|1' dans la base de données de CIPRA." & ControlChars.CrLf & _
        "Veuillez démarrer le logiciel en mode configuration et désélectionner ce groupe, ou démarrer CIPRA et ajouter ce groupe."
        MÀJ_Msg30(ENGLISH) = _
        "Il n'y a pas de groupe '|1' dans la base de données de CIPRA." & ControlChars.CrLf & _
        "Veuillez démarrer le logiciel en mode configuration et désélectionner ce groupe, ou démarrer CIPRA et ajouter ce groupe."

        ' The |1 marker, the year, appears twice and |2 is the group name; ResolveResString finds
        ' markers by their text, so pairs may be supplied in any order.
        MÀJ_Msg31(FRANCAIS) = _
        "Il n'y a pas de station météo pour l'année |1 dans le groupe '|2' dans la base de données de CIPRA." & ControlChars.CrLf & _
        "Veuillez démarrer le logiciel en mode configuration et désélectionner ce groupe, ou démarrer CIPRA et ajouter des stations pour l'année |1 dans ce groupe."
        MÀJ_Msg31(ENGLISH) = _
        "Il n'y a pas de station météo pour l'année |1 dans le groupe '|2' dans la base de données de CIPRA." & ControlChars.CrLf & _
        "Veuillez démarrer le logiciel en mode configuration et désélectionner ce groupe, ou démarrer CIPRA et ajouter des stations pour l'année |1 dans ce groupe."

        ' Here |1 is the station and |2 the year, the reverse of Msg31, so the pairs must follow
        ' each message's own markers rather than a common order.
        MÀJ_Msg32(FRANCAIS) = _
        "Il n'y a pas de station météo '|1' pour l'année |2 dans la base de données de CIPRA." & ControlChars.CrLf & _
        "Veuillez démarrer le logiciel en mode configuration et désélectionner cette station, ou démarrer CIPRA et ajouter cette station pour l'année |2."
        MÀJ_Msg32(ENGLISH) = _
        "Il n'y a pas de station météo '|1' pour l'année |2 dans la base de données de CIPRA." & ControlChars.CrLf & _
        "Veuillez démarrer le logiciel en mode configuration et désélectionner cette station, ou démarrer CIPRA et ajouter cette station pour l'année |2."

        MÀJ_Msg33(FRANCAIS) = "Il n'y a pas de stations météo pour la mise à jour des données météorologiques."
        MÀJ_Msg33(ENGLISH) = "Il n'y a pas de stations météo pour la mise à jour des données météorologiques."

        MÀJ_PRÉV_MÉTÉO(FRANCAIS) = "Mise à jour des prévisions météorologiques..."
        MÀJ_PRÉV_MÉTÉO(ENGLISH) = "Updating of weather forecast..."

        MÀJ_Msg34(FRANCAIS) = "Il n'y a pas de nom de fichier de prévisions météo pour la mise à jour des prévisions météorologiques."
        MÀJ_Msg34(ENGLISH) = "Il n'y a pas de nom de fichier de prévisions météo pour la mise à jour des prévisions météorologiques."

        '*****************************************************************************

        PRODUCTION_RAPPORT_SYNTHÈSE(FRANCAIS) = "Production du rapport synthèse..."
        ' Progress line shown while the summary report is produced.
        PRODUCTION_RAPPORT_SYNTHÈSE(ENGLISH) = "Production du rapport synthèse..."

        RAPPORT_SYNTHÈSE_Msg1(FRANCAIS) = "Données non disponibles"
        RAPPORT_SYNTHÈSE_Msg1(ENGLISH) = "Data not available"

        RAPPORT_SYNTHÈSE_Msg2(FRANCAIS) = "Aucun élément sélectionné (insectes, maladies ou autres)!"
        RAPPORT_SYNTHÈSE_Msg2(ENGLISH) = "Aucun élément sélectionné (insectes, maladies ou autres)!"

        RAPPORT_SYNTHÈSE_Msg3(FRANCAIS) = "Il n'y a pas de stations météo pour le rapport synthèse."
        RAPPORT_SYNTHÈSE_Msg3(ENGLISH) = "Il n'y a pas de stations météo pour le rapport synthèse."

        ORGANISMBAS_MettreFichCipOuPrvDansTableauA_Msg1(FRANCAIS) = "Le fichier ne contient pas de données à |1h00."
        ORGANISMBAS_MettreFichCipOuPrvDansTableauA_Msg1(ENGLISH) = "Le fichier ne contient pas de données à |1h00."

        ORGANISMBAS_MettreFichCipOuPrvDansTableauA_Msg2(FRANCAIS) = "Le fichier ne contient pas de données pour le |1 à |2h00."
        ORGANISMBAS_MettreFichCipOuPrvDansTableauA_Msg2(ENGLISH) = "Le fichier ne contient pas de données pour le |1 à |2h00."

        ORGANISMBAS_MettreFichCipOuPrvDansTableauA_Msg3(FRANCAIS) = "Le fichier ne contient pas de données pour le |1."
        ORGANISMBAS_MettreFichCipOuPrvDansTableauA_Msg3(ENGLISH) = "Le fichier ne contient pas de données pour le |1."

        ' The |1 marker receives the forecast file name in both forecast-rejection messages.
        ORGANISMBAS_MettreFichPrvDansTableauA_Msg1(FRANCAIS) = "Les prévisions météorologiques du fichier |1 ne peuvent pas être utilisées : trop d'heures sont manquantes entre la dernière donnée météorologique enregistrée et la première prévision météorologique disponible."
        ORGANISMBAS_MettreFichPrvDansTableauA_Msg1(ENGLISH) = "Weather forecast data in |1 file can not be used: too many hours are missing between the last observed meteorological data and the first weather forecast data."

        ORGANISMBAS_MettreFichPrvDansTableauA_Msg2(FRANCAIS) = "Les prévisions météorologiques du fichier |1 ne peuvent pas être utilisées : le fichier n'est pas à jour."
        ORGANISMBAS_MettreFichPrvDansTableauA_Msg2(ENGLISH) = "Weather forecast data in |1 file can not be used: the file is not up to date."

        '*** Pommier automatique ********************************************************

        RAP_O_RapSyntTitre(FRANCAIS) = "Rapport synthèse : prévisions des ravageurs"
        ' Summary-report title, followed by its legend fragments.
        RAP_O_RapSyntTitre(ENGLISH) = "Summary Report: Pests and Diseases Forecast"

        RAP_O_LégendePrév(FRANCAIS) = "Légende : *=prévision"
        RAP_O_LégendePrév(ENGLISH) = "Legend: *=forecast"

        RAP_O_LégendeNormales(FRANCAIS) = "N=normales"
        RAP_O_LégendeNormales(ENGLISH) = "N=normals"

        RAP_O_LégendeDegJrs(FRANCAIS) = "DJ=degrés-jours"
        ' Same degree-day abbreviation as RAP_O_DegrésJoursAbrégé, but set separately, so changing
        ' one leaves the other as it was.
        RAP_O_LégendeDegJrs(ENGLISH) = "DD=degree days"

        '*************************************************************************
        'CultureFrm - optCalculMouillure1
        '*************************************************************************
        CULTUREFRM_optCalculMouillure1(FRANCAIS) = "Calcul de mouillure (MacHardy 1996)"
        ' Label of a wetness calculation option.
        CULTUREFRM_optCalculMouillure1(ENGLISH) = "Wetness estimation (MacHardy 1996)"

        '*** Pommier automatique ********************************************************

        RAP_Base(FRANCAIS) = "base = "
        ' Base label ends with an equals sign and a space so that a value can be appended straight
        ' after it.
        RAP_Base(ENGLISH) = "Base = "

        RAP_JrMs(FRANCAIS) = "Jr Ms"
        RAP_JrMs(ENGLISH) = "DayMo"

        RAP_O_ActivitéMoy_a(FRANCAIS) = "%Activité"
        RAP_O_ActivitéMoy_a(ENGLISH) = "%Average"

        ' Parts _a and _b read in order give "%Activité moyenne" in French and "%Average Activity"
        ' in English.
        RAP_O_ActivitéMoy_b(FRANCAIS) = "moyenne"
        RAP_O_ActivitéMoy_b(ENGLISH) = "Activity"

        RAP_O_ActivitéPonte_a(FRANCAIS) = "%Activité"
        RAP_O_ActivitéPonte_a(ENGLISH) = "% Egg-"

        RAP_O_ActivitéPonte_b(FRANCAIS) = "de ponte"
        RAP_O_ActivitéPonte_b(ENGLISH) = "laying"

        ' A single space rather than an empty string fills the French third part, since French
        ' needs only two heading lines while English uses three.
        RAP_O_ActivitéPonte_c(FRANCAIS) = " "
        RAP_O_ActivitéPonte_c(ENGLISH) = "Activity"

        RAP_O_BrunisVas_a(FRANCAIS) = "% bruni."
        RAP_O_BrunisVas_a(ENGLISH) = "% Low"

        RAP_O_BrunisVas_b(FRANCAIS) = "vascul."
        RAP_O_BrunisVas_b(ENGLISH) = "Temp."

        RAP_O_BrunisVas_c(FRANCAIS) = " "
        ' Same scheme: French fits the heading in two parts and keeps a single space for the
        ' third, while English needs all three.
        RAP_O_BrunisVas_c(ENGLISH) = "Breakdo."

        ' Set without an index, so the same symbol is used for both languages.
        RAP_O_Celsius = "°C"

        RAP_O_DegrésJoursAbrégé(FRANCAIS) = "DJ"
        RAP_O_DegrésJoursAbrégé(ENGLISH) = "DD"

        RAP_O_HreDébut_a(FRANCAIS) = "Heure"
        RAP_O_HreDébut_a(ENGLISH) = "Hour"

        RAP_O_HreDébut_b(FRANCAIS) = "début"
        RAP_O_HreDébut_b(ENGLISH) = "Begin"

        RAP_O_HreDébut_c(FRANCAIS) = "(H.N.)"
        ' The third heading part marks the hour as standard time, abbreviated in each language.
        RAP_O_HreDébut_c(ENGLISH) = "(S.T.)"

        RAP_O_HreFin_a(FRANCAIS) = "Heure"
        RAP_O_HreFin_a(ENGLISH) = "Hour"

        RAP_O_HreFin_b(FRANCAIS) = "fin"
        RAP_O_HreFin_b(ENGLISH) = "End"

        RAP_O_HreFin_c(FRANCAIS) = "(H.N.)"
        RAP_O_HreFin_c(ENGLISH) = "(S.T.)"

        RAP_O_JrMsDébPluie_a(FRANCAIS) = "Jr Ms"
        RAP_O_JrMsDébPluie_a(ENGLISH) = "DayMo"

        RAP_O_JrMsDébPluie_b(FRANCAIS) = "début"
        RAP_O_JrMsDébPluie_b(ENGLISH) = "Begin"

        RAP_O_JrMsDébPluie_c(FRANCAIS) = "pluie"
        RAP_O_JrMsDébPluie_c(ENGLISH) = "Rain"

        RAP_O_JrMsDébut_a(FRANCAIS) = "Jr Ms"
        RAP_O_JrMsDébut_a(ENGLISH) = "DayMo"

        RAP_O_JrMsDébut_b(FRANCAIS) = "début"
        RAP_O_JrMsDébut_b(ENGLISH) = "Begin"

        RAP_O_NbHresActivité_a(FRANCAIS) = "Nb hres"
        RAP_O_NbHresActivité_a(ENGLISH) = "Nb Hours"

        RAP_O_NbHresActivité_b(FRANCAIS) = "haute"
        RAP_O_NbHresActivité_b(ENGLISH) = "High"

        RAP_O_NbHresActivité_c(FRANCAIS) = "activité"
        RAP_O_NbHresActivité_c(ENGLISH) = "Activity"

        ' The 6-hour and 85 % thresholds appear in this legend as literal text, not as markers.
        RAP_O_NuitFavorable(FRANCAIS) = "Nuits favorables (au moins 6 heures d'activité >= 85%)"
        RAP_O_NuitFavorable(ENGLISH) = "Favourable nights (at least 6 hours of activity >= 85%)"

        RAP_O_PériodesDInfection_a(FRANCAIS) = "Périodes avec indice d'infection >= 1 :"
        RAP_O_PériodesDInfection_a(ENGLISH) = "Periods with infection index >= 1:"

        RAP_O_PériodesDInfection_b(FRANCAIS) = "(1 correspondant à une sévérité minimum)"
        RAP_O_PériodesDInfection_b(ENGLISH) = "(1 corresponding to minimum severity)"

        ' The |1 marker receives the value placed after the semicolon inside the parentheses.
        RAP_O_StadesDJcum(FRANCAIS) = "Stades (DJ cum.; |1)"
        RAP_O_StadesDJcum(ENGLISH) = "Stages (cum. DD; |1)"

        RAP_Heure_a(FRANCAIS) = "Heure"
        RAP_Heure_a(ENGLISH) = "Hour"

        RAP_Heure_b(FRANCAIS) = "(H.N.)"
        RAP_Heure_b(ENGLISH) = "(S.T.)"

        ' Parenthesised unit labels, shared by both languages like RAP_O_Celsius.
        RAP_M_Celsius = "(°C)"
        RAP_M_mm = "(mm)"

        RAP_M_Préc(FRANCAIS) = "Préc."
        RAP_M_Préc(ENGLISH) = "Ppt."

        RAP_M_TempMoy_a(FRANCAIS) = "Temp."
        RAP_M_TempMoy_a(ENGLISH) = "Mean"

        RAP_M_TempMoy_b(FRANCAIS) = "moy."
        RAP_M_TempMoy_b(ENGLISH) = "Temp."

        ' Both versions are exactly 28 characters long, so the banner keeps one width in either
        ' language; its pipe characters are drawing, and since none is followed by a digit,
        ' ResolveResString does not treat them as markers.
        RAP_O_EntêtePériodeInfectionFichTxt(FRANCAIS) = "|---Période d'infection----|"
        RAP_O_EntêtePériodeInfectionFichTxt(ENGLISH) = "|-----Infection Period-----|"

        RAP_O_HreDébPluieAbrégé_a(FRANCAIS) = "Heure"
        RAP_O_HreDébPluieAbrégé_a(ENGLISH) = "Hour"

        RAP_O_HreDébPluieAbrégé_b(FRANCAIS) = "début"
        RAP_O_HreDébPluieAbrégé_b(ENGLISH) = "Begin"

        RAP_O_HreDébPluieAbrégé_c(FRANCAIS) = "pluie"
        RAP_O_HreDébPluieAbrégé_c(ENGLISH) = "Rain"

        RAP_O_HreDébPluieAbrégé_d(FRANCAIS) = "(H.N.)"
        RAP_O_HreDébPluieAbrégé_d(ENGLISH) = "(S.T.)"

        RAP_O_IndiceInfection_a(FRANCAIS) = "Indice"
        RAP_O_IndiceInfection_a(ENGLISH) = "Infect."

        RAP_O_IndiceInfection_b(FRANCAIS) = "infect."
        RAP_O_IndiceInfection_b(ENGLISH) = "Index"

        RAP_O_InfectionEnCours(FRANCAIS) = "Infection en cours :"
        RAP_O_InfectionEnCours(ENGLISH) = "Infection in progress:"

        ' Legend of the infection index, matching the minimum, light, moderate and high severity
        ' words set just below.
        RAP_O_LégendeIndiceInfection(FRANCAIS) = "Légende indice d'infection : 1=sévérité minimum  2=légère  3=moyenne  4=élevée"
        RAP_O_LégendeIndiceInfection(ENGLISH) = "Infection index legend: 1=minimum severity  2=light  3=moderate  4=high"

        RAP_O_PasDInfectionEnCours(FRANCAIS) = "Il n'y a pas d'infection en cours."
        RAP_O_PasDInfectionEnCours(ENGLISH) = "No infection in progress."

        RAP_O_PérMouillure_a(FRANCAIS) = "Période"
        RAP_O_PérMouillure_a(ENGLISH) = "Wetness"

        RAP_O_PérMouillure_b(FRANCAIS) = "mouil."
        RAP_O_PérMouillure_b(ENGLISH) = "Period"

        RAP_O_PérMouillure_c(FRANCAIS) = "(hrs)"
        RAP_O_PérMouillure_c(ENGLISH) = "(hrs)"

        ' Severity words for levels 1 to 4, one array per level.
        RAP_O_SévÉlevée(FRANCAIS) = "élevée"
        RAP_O_SévÉlevée(ENGLISH) = "High"

        RAP_O_Sévérité(FRANCAIS) = "Sévérité"
        RAP_O_Sévérité(ENGLISH) = "Severity"

        RAP_O_SévLégère(FRANCAIS) = "légère"
        RAP_O_SévLégère(ENGLISH) = "Light"

        RAP_O_SévMinimum(FRANCAIS) = "minimum"
        RAP_O_SévMinimum(ENGLISH) = "Minimum"

        RAP_O_SévMoyenne(FRANCAIS) = "moyenne"
        RAP_O_SévMoyenne(ENGLISH) = "Moderate"

        ' SaisieMétéo_O_valeurs.txt

        res_POMMIER(FRANCAIS) = "Pommier"
        ' The pest and disease names that follow keep one array per organism or model, so a name
        ' can be shown without knowing the order of the list.
        res_POMMIER(ENGLISH) = "Apple"

        res_POMMIER_CARPO(FRANCAIS) = "Carpocapse de la pomme"
        res_POMMIER_CARPO(ENGLISH) = "Codling moth"

        res_POMMIER_CHARANPRUNE(FRANCAIS) = "Charançon de la prune"
        res_POMMIER_CHARANPRUNE(ENGLISH) = "Plum curculio"

        res_POMMIER_HOPLOCAMPE(FRANCAIS) = "Hoplocampe des pommes"
        res_POMMIER_HOPLOCAMPE(ENGLISH) = "European apple sawfly"

        res_POMMIER_MINEUSEMARB(FRANCAIS) = "Mineuse marbrée"
        res_POMMIER_MINEUSEMARB(ENGLISH) = "Spotted tentiform leafminer"

        res_POMMIER_MOUCHE(FRANCAIS) = "Mouche de la pomme"
        res_POMMIER_MOUCHE(ENGLISH) = "Apple maggot"

        res_POMMIER_NOCTUELLEFRUITVERT(FRANCAIS) = "Noctuelle du fruit vert"
        res_POMMIER_NOCTUELLEFRUITVERT(ENGLISH) = "Speckled green fruitworm"

        res_POMMIER_PUNAISETER(FRANCAIS) = "Punaise terne"
        res_POMMIER_PUNAISETER(ENGLISH) = "Tarnished plantbug"

        res_POMMIER_SÉSIECORNOUILLER(FRANCAIS) = "Sésie du cornouiller"
        res_POMMIER_SÉSIECORNOUILLER(ENGLISH) = "Dogwood borer"

        res_POMMIER_TÉTRAROU(FRANCAIS) = "Tétranyque rouge"
        res_POMMIER_TÉTRAROU(ENGLISH) = "European red mite"

        res_POMMIER_TORDBANDESOBL(FRANCAIS) = "Tordeuse à bandes obliques"
        res_POMMIER_TORDBANDESOBL(ENGLISH) = "Obliquebanded leafroller"

        res_POMMIER_TORDBANDESROU(FRANCAIS) = "Tordeuse à bandes rouges"
        res_POMMIER_TORDBANDESROU(ENGLISH) = "Redbanded leafroller"

        res_POMMIER_TORD(FRANCAIS) = "Tordeuse du pommier"
        res_POMMIER_TORD(ENGLISH) = "Fruit-tree leafroller"

        res_POMMIER_TORD_ORIENT_PÊCHER_MICH(FRANCAIS) = "Tordeuse orientale du pêcher (Michigan)"
        res_POMMIER_TORD_ORIENT_PÊCHER_MICH(ENGLISH) = "Oriental fruit moth (Michigan)"

        res_POMMIER_TAV_MILLS(FRANCAIS) = "Tavelure du pommier (Mills)"
        res_POMMIER_TAV_MILLS(ENGLISH) = "Apple scab (Mills)"

        res_POMMIER_TAV_STARNAUD(FRANCAIS) = "Tavelure du pommier (St-Arnaud, Z=0)"
        ' Three apple scab entries differ only by the method named in parentheses, so each model
        ' gets its own label.
        res_POMMIER_TAV_STARNAUD(ENGLISH) = "Apple scab (St-Arnaud, Z=0)"

        res_POMMIER_TAV_AAC_IRDA(FRANCAIS) = "Tavelure du pommier (AAC/IRDA)"
        res_POMMIER_TAV_AAC_IRDA(ENGLISH) = "Apple scab (AAFC/IRDA)"

        res_POMMIER_PHÉN_MCINTOSH(FRANCAIS) = "Phénologie McIntosh"
        res_POMMIER_PHÉN_MCINTOSH(ENGLISH) = "Phenology McIntosh"

        res_POMMIER_BRUNISSEMENT(FRANCAIS) = "Brunissement vasculaire"
        res_POMMIER_BRUNISSEMENT(ENGLISH) = "Low temperature breakdown"

        RAP_M_Hum_a(FRANCAIS) = "Hum."
        ' Split humidity heading: "Hum. rel." in French and "Rel. Hum." in English, so the parts
        ' swap words between languages.
        RAP_M_Hum_a(ENGLISH) = "Rel."

        RAP_M_Hum_b(FRANCAIS) = "rel."
        RAP_M_Hum_b(ENGLISH) = "Hum."

        RAP_M_MouilFeuilIndice_a(FRANCAIS) = "Mouill."
        RAP_M_MouilFeuilIndice_a(ENGLISH) = "Leaf"

        RAP_M_MouilFeuilIndice_b(FRANCAIS) = "feuill."
        RAP_M_MouilFeuilIndice_b(ENGLISH) = "Wetness"

        RAP_M_MouilFeuilIndice_c(FRANCAIS) = "(indi.)"
        ' The third part separates the relative-index form of the leaf wetness heading from the
        ' minutes form that follows.
        RAP_M_MouilFeuilIndice_c(ENGLISH) = "(index)"

        RAP_M_MouilFeuilMinutes_a(FRANCAIS) = "Mouill."
        RAP_M_MouilFeuilMinutes_a(ENGLISH) = "Leaf"

        RAP_M_MouilFeuilMinutes_b(FRANCAIS) = "feuill."
        RAP_M_MouilFeuilMinutes_b(ENGLISH) = "Wetness"

        RAP_M_MouilFeuilMinutes_c(FRANCAIS) = "(min)"
        RAP_M_MouilFeuilMinutes_c(ENGLISH) = "(min)"
        ' Set without an index and shared by both languages, like the other unit labels.
        RAP_M_Pourcentage = "(%)"

        RAP_M_Vent_a(FRANCAIS) = "Vites."
        RAP_M_Vent_a(ENGLISH) = "Wind"

        RAP_M_Vent_b(FRANCAIS) = "vent"
        RAP_M_Vent_b(ENGLISH) = "Speed"

        RAP_M_Vent_c(FRANCAIS) = "(km/h)"
        ' The wind unit is the same in both languages but is still stored in both slots, unlike
        ' the unit labels kept as plain strings.
        RAP_M_Vent_c(ENGLISH) = "(km/h)"

        RAP_O_AsquesVides_a(FRANCAIS) = "% asques"
        RAP_O_AsquesVides_a(ENGLISH) = "% Empty"

        RAP_O_AsquesVides_b(FRANCAIS) = "vides"
        ' "% asques vides" in French against "% Empty Asci" in English.
        RAP_O_AsquesVides_b(ENGLISH) = "Asci"

        RAP_O_HreDébPluie_a(FRANCAIS) = "Heure"
        RAP_O_HreDébPluie_a(ENGLISH) = "Hour"

        RAP_O_HreDébPluie_b(FRANCAIS) = "début"
        ' Longer forms of the rain-start heading: English reads "Beginning" and "Rainfall" here,
        ' against "Begin" and "Rain" in the abbreviated set above.
        RAP_O_HreDébPluie_b(ENGLISH) = "Beginning"

        RAP_O_HreDébPluie_c(FRANCAIS) = "pluie"
        RAP_O_HreDébPluie_c(ENGLISH) = "Rainfall"

        RAP_O_HreDébPluie_d(FRANCAIS) = "(H.N.)"
        RAP_O_HreDébPluie_d(ENGLISH) = "(S.T.)"

        ' RapportMétéo_RapportMeteo


        PRODUCTION_RAPPORT_MÉTÉO(FRANCAIS) = "Production du rapport météo..."
        ' Progress, empty-selection and missing-station texts for the weather report.
        PRODUCTION_RAPPORT_MÉTÉO(ENGLISH) = "Production du rapport météo..."

        RAPPORT_MÉTÉO_Msg2(FRANCAIS) = "Aucun élément sélectionné!"
        RAPPORT_MÉTÉO_Msg2(ENGLISH) = "Aucun élément sélectionné!"

        RAPPORT_MÉTÉO_Msg3(FRANCAIS) = "Il n'y a pas de stations météo pour le rapport météo."
        RAPPORT_MÉTÉO_Msg3(ENGLISH) = "Il n'y a pas de stations météo pour le rapport météo."

        RAP_M_Météo(FRANCAIS) = "Météo"
        RAP_M_Météo(ENGLISH) = "Weather"

        RAP_NoJour_a(FRANCAIS) = "No"
        ' Day-number heading, "No jour" in French against "Day No." in English.
        RAP_NoJour_a(ENGLISH) = "Day"

        RAP_NoJour_b(FRANCAIS) = "jour"
        RAP_NoJour_b(ENGLISH) = "No."

        ' RapportMétéo_RapportMétéoHoraire

        RAP_M_HOR_TITRE(FRANCAIS) = "Rapport météo horaire"
        ' Title of the hourly weather report.
        RAP_M_HOR_TITRE(ENGLISH) = "Hourly Weather Report"

        ' The |1 marker takes the start date and |2 the hour, which is followed by a literal h.
        RAP_M_DateDébutCumul(FRANCAIS) = "Date de début du cumul des précipitations : |1 à |2h"
        RAP_M_DateDébutCumul(ENGLISH) = "Date for Starting Precipitations Summation: |1 at |2h"

        RAP_M_TempMax_a(FRANCAIS) = "Temp."
        ' Max and min temperature headings swap word order between languages, "Temp. max." against
        ' "Max. Temp.", as with the other split headings.
        RAP_M_TempMax_a(ENGLISH) = "Max."

        RAP_M_TempMax_b(FRANCAIS) = "max."
        RAP_M_TempMax_b(ENGLISH) = "Temp."

        RAP_M_TempMin_a(FRANCAIS) = "Temp."
        RAP_M_TempMin_a(ENGLISH) = "Min."

        RAP_M_TempMin_b(FRANCAIS) = "min."
        RAP_M_TempMin_b(ENGLISH) = "Temp."

        ' RapportMétéo_RapportMétéoHorJrMs

        RAP_M_Standard(FRANCAIS) = "Standard"
        ' Column label for the standard values, read as "Average" in English.
        RAP_M_Standard(ENGLISH) = "Average"

        RAP_M_Opt(FRANCAIS) = "opt.="
        ' Ends with an equals sign so that a value can follow it directly.
        RAP_M_Opt(ENGLISH) = "Opt.="

        RAP_M_PrécCum_a(FRANCAIS) = "Préc."
        ' Cumulative precipitation heading: "Préc. cum." in French against "Cum. Ppt." in English.
        RAP_M_PrécCum_a(ENGLISH) = "Cum."

        RAP_M_PrécCum_b(FRANCAIS) = "cum."
        RAP_M_PrécCum_b(ENGLISH) = "Ppt."

        ' The |1 marker takes the base temperature, and the text ends with " = " so the cumulative
        ' degree-day value can be appended after it.
        RAP_M_DegrésJoursCumulé(FRANCAIS) = "Degrés-jours cumulés (à partir du 1 mars), méthode standard simple, température de base |1 °C = "
        RAP_M_DegrésJoursCumulé(ENGLISH) = "Degrés-jours cumulés (à partir du 1 mars), méthode standard simple, température de base |1 °C = "

    End Sub

End Module
