Option Explicit On
Option Strict On

''' <summary>
''' Every text lives in a Public array declared with upper bound 1, giving slots 0 and 1. The arrays
''' are indexed by enuLangues.français and enuLangues.anglais, so those two values must stay within
''' 0 and 1 or every lookup goes out of bounds. Adding a third language means enlarging every
''' declaration and adding its lines in InitTraductionTextesEtMessages. Placeholders written |1, |2
''' and so on are filled by ResolveResString. Identifiers and literals here contain accented letters
''' and the degree sign, so the file must be saved in an encoding that keeps them.
''' </summary>
Module modTradution

    ''' <summary>
    ''' These four are plain strings, not two-slot arrays. Their text is identical in both languages
    ''' and is read without a language index.
    ''' </summary>
    Public RAP_O_Celsius As String
    Public RAP_M_Celsius As String
    Public RAP_M_mm As String
    Public RAP_M_Pourcentage As String

    ''' <summary>
    ''' The (1) is the upper bound, so each array has exactly two elements, one per language.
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
    ''' Each month is its own variable rather than an element of an array indexed by month. Turning
    ''' a month number into a name therefore needs a Select Case or similar, not an index.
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
    Public MSG_ACCÈS_FICHIER_REFUSÉ(1) As String
    Public MSG_AUCUN_GROUPE_ET_STATION_DANS_CHKLISTBOX(1) As String
    Public MSG_DOSSIER_INEXISTANT(1) As String
    Public MSG_ERREUR(1) As String
    Public MSG_ERREUR_NO(1) As String
    Public MSG_ERREUR_FONCTION_API_WRITEPRIVATEPROFILESTRING(1) As String
    Public MSG_ERREUR_RÉDUIRE_FICHIER_LOG(1) As String
    Public MSG_FICHIER_NON_TROUVÉ(1) As String
    Public MSG_FICHIER_VIDE(1) As String
    Public MSG_FORMAT_FICHIER_INCORRECT(1) As String
    Public MSG_FORMAT_FICHIER_NON_RECONNU(1) As String
    Public MSG_GROUPE_INEXISTANT(1) As String
    Public MSG_GROUPES_INEXISTANTS(1) As String
    Public MSG_INITIALISATION(1) As String
    Public MSG_OK(1) As String
    Public MSG_STATION_INEXISTANTE(1) As String
    Public MSG_STATIONS_INEXISTANTES(1) As String
    Public MSG_STRUCTURE_BD_NON_RECONNUE(1) As String
    Public MSG_SYNTAXE_COMMANDE_1(1) As String
    Public MSG_SYNTAXE_COMMANDE_2(1) As String
    Public MSG_SYNTAXE_COMMANDE_3(1) As String
    Public MSG_SYNTAXE_COMMANDE_4(1) As String
    Public MSG_SYNTAXE_COMMANDE_5(1) As String
    Public MSG_SYNTAXE_COMMANDE_PARAMÈTRE_INVALIDE(1) As String
    Public MSG_VEUILLEZ_DÉMARRER_Msg1(1) As String
    Public MSG_VEUILLEZ_DÉMARRER_Msg2(1) As String
    Public MSG_VEUILLEZ_DÉMARRER_Msg3(1) As String
    Public MSG_VEUILLEZ_DÉMARRER_Msg4(1) As String
    Public MSG_VEUILLEZ_DÉMARRER_Msg5(1) As String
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
    Public MÀJ_Msg34(1) As String
    Public MÀJ_PRÉV_MÉTÉO(1) As String
    Public MÀJ_Msg35(1) As String
    Public PRODUCTION_RAPPORT_SYNTHÈSE(1) As String
    Public RAPPORT_SYNTHÈSE_Msg1(1) As String
    Public RAPPORT_SYNTHÈSE_Msg2(1) As String
    Public RAPPORT_SYNTHÈSE_Msg3(1) As String
    Public FICH_VIDE_Msg2(1) As String
    Public FICH_NE_CONTIENT_PAS_LA_BONNE_ANNÉE_Msg2(1) As String
    Public ERR_FICHIER_Msg8(1) As String
    Public ERR_FICHIER_Msg9(1) As String
    Public ORGANISMBAS_MettreFichCipOuPrvDansTableauA_Msg1(1) As String
    Public ORGANISMBAS_MettreFichCipOuPrvDansTableauA_Msg2(1) As String
    Public ORGANISMBAS_MettreFichCipOuPrvDansTableauA_Msg3(1) As String
    Public ORGANISMBAS_MettreFichPrvDansTableauA_Msg1(1) As String
    Public ORGANISMBAS_MettreFichPrvDansTableauA_Msg2(1) As String
    Public NOM_STATION_PARENTHÈSES_Msg1(1) As String
    Public RAP_O_RapSyntTitre(1) As String
    Public RAP_O_LégendePrév(1) As String
    Public RAP_O_LégendeNormales(1) As String
    Public RAP_O_LégendeDegJrs(1) As String
    Public CULTUREFRM_optCalculMouillure1(1) As String
    Public RAP_Base(1) As String
    Public RAP_JrMs(1) As String
    Public RAP_O_ActivitéMoy_1(1) As String
    Public RAP_O_ActivitéMoy_2(1) As String
    Public RAP_O_ActivitéPonte_1(1) As String
    Public RAP_O_ActivitéPonte_2(1) As String
    Public RAP_O_ActivitéPonte_3(1) As String
    Public RAP_O_BrunisVas_1(1) As String
    Public RAP_O_BrunisVas_2(1) As String
    Public RAP_O_BrunisVas_3(1) As String
    Public RAP_O_DegrésJoursAbrégé(1) As String
    Public RAP_O_HreDébut_1(1) As String
    Public RAP_O_HreDébut_2(1) As String
    Public RAP_O_HreDébut_3(1) As String
    Public RAP_O_HreFin_1(1) As String
    Public RAP_O_HreFin_2(1) As String
    Public RAP_O_HreFin_3(1) As String
    Public RAP_O_JrMsDébPluie_1(1) As String
    Public RAP_O_JrMsDébPluie_2(1) As String
    Public RAP_O_JrMsDébPluie_3(1) As String
    Public RAP_O_JrMsDébut_1(1) As String
    Public RAP_O_JrMsDébut_2(1) As String
    Public RAP_O_NbHresActivité_1(1) As String
    Public RAP_O_NbHresActivité_2(1) As String
    Public RAP_O_NbHresActivité_3(1) As String
    Public RAP_O_NuitFavorable(1) As String
    Public RAP_O_PériodesDInfection_1(1) As String
    Public RAP_O_PériodesDInfection_2(1) As String
    Public RAP_O_StadesDJcum(1) As String
    Public RAP_Heure_1(1) As String
    Public RAP_Heure_2(1) As String
    Public RAP_M_Préc(1) As String
    Public RAP_M_TempMoy_1(1) As String
    Public RAP_M_TempMoy_2(1) As String
    Public RAP_O_EntetePériodeInfectionFichTxt(1) As String
    Public RAP_O_HreDébPluieAbrégé_1(1) As String
    Public RAP_O_HreDébPluieAbrégé_2(1) As String
    Public RAP_O_HreDébPluieAbrégé_3(1) As String
    Public RAP_O_HreDébPluieAbrégé_4(1) As String
    Public RAP_O_IndiceInfection_1(1) As String
    Public RAP_O_IndiceInfection_2(1) As String
    Public RAP_O_InfectionEnCours(1) As String
    Public RAP_O_LégendeIndiceInfection(1) As String
    Public RAP_O_PasDInfectionEnCours(1) As String
    Public RAP_O_PérMouillure_1(1) As String
    Public RAP_O_PérMouillure_2(1) As String
    Public RAP_O_PérMouillure_3(1) As String
    Public RAP_O_SévÉlevée(1) As String
    Public RAP_O_Sévérité(1) As String
    Public RAP_O_SévLégère(1) As String
    Public RAP_O_SévMinimum(1) As String
    Public RAP_O_SévMoyenne(1) As String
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
    Public RAP_M_Hum_1(1) As String
    Public RAP_M_Hum_2(1) As String
    Public RAP_M_MouilFeuilIndice_1(1) As String
    Public RAP_M_MouilFeuilIndice_2(1) As String
    Public RAP_M_MouilFeuilIndice_3(1) As String
    Public RAP_M_MouilFeuilMinutes_1(1) As String
    Public RAP_M_MouilFeuilMinutes_2(1) As String
    Public RAP_M_MouilFeuilMinutes_3(1) As String
    Public RAP_M_Vent_1(1) As String
    Public RAP_M_Vent_2(1) As String
    Public RAP_M_Vent_3(1) As String
    Public RAP_O_AsquesVides_1(1) As String
    Public RAP_O_AsquesVides_2(1) As String
    Public RAP_O_HreDébPluie_1(1) As String
    Public RAP_O_HreDébPluie_2(1) As String
    Public RAP_O_HreDébPluie_3(1) As String
    Public RAP_O_HreDébPluie_4(1) As String
    Public PRODUCTION_RAPPORT_MÉTÉO(1) As String
    Public RAPPORT_MÉTÉO_Msg2(1) As String
    Public RAP_NoJour_1(1) As String
    Public RAP_NoJour_2(1) As String
    Public RAP_M_HOR_TITRE(1) As String
    Public RAP_M_DateDébutCumul(1) As String
    Public RAP_M_TempMax_1(1) As String
    Public RAP_M_TempMax_2(1) As String
    Public RAP_M_TempMin_1(1) As String
    Public RAP_M_TempMin_2(1) As String
    Public RAP_M_DegJr_1(1) As String
    Public RAP_M_DegJr_2(1) As String
    Public RAP_M_Standard(1) As String
    Public RAP_M_Opt(1) As String
    Public RAP_M_PrécCum_1(1) As String
    Public RAP_M_PrécCum_2(1) As String
    Public RAP_M_DegrésJoursCumulé(1) As String

    ''' <summary>
    ''' Fills placeholders by plain text substitution. The caller names each token explicitly, and
    ''' nothing here searches for "|" followed by digits. A placeholder given no pair stays in the
    ''' output as written. Literal pipes, such as those in RAP_O_EntetePériodeInfectionFichTxt, are
    ''' left alone unless passed as a token. The example in the header passes only values, but the
    ''' code expects each value to follow its token, as in ("|1", "57", "|2", "58").
    ''' </summary>
    Public Function ResolveResString(ByVal strResString As String, ByVal ParamArray strReplacements() As String) As String

        '====================================================================
        '= Nom de la procédure : ResolveResString
        '= Description           : Fonction qui permet de remplacer les |1
        '=                          dans les chaines de caractères par les
        '=                          paramètres correspondants.
        '=                          Exemple: Il y a |1 arbres et |2 buissons.
        '=                                   avec les paramètres "57" et "58".
        '= Paramètres            : Chaine de caractères originale (avec les |).
        '=                         Valeurs de remplacements.
        '= Valeur de retour      : La chaine de caractères avec les valeurs
        '=                          à la place des "|1", "|2", ... etc.
        '====================================================================

        Dim intCompteur As Integer
        Dim strVariable As String
        Dim strValeur As String

        ' Walks the argument list two slots at a time. With no replacement arguments the
        ' ParamArray is an empty array and UBound is below LBound. The loop then never runs and
        ' the template comes back unchanged.
        For intCompteur = LBound(strReplacements) To UBound(strReplacements) Step 2
            strVariable = strReplacements(intCompteur)
            strValeur = strReplacements(intCompteur + 1)
            ' Replace swaps every occurrence, so one pair fills a token that appears several
            ' times, as |1 does in MSG_AUCUN_GROUPE_ET_STATION_DANS_CHKLISTBOX. Pairs are applied
            ' in order, each on the result of the one before. A value that itself contains a later
            ' token such as "|2" is therefore replaced again. The token "|1" also matches the
            ' start of "|10", so a text with ten or more placeholders needs its longer tokens
            ' passed first.
            strResString = Replace(strResString, strVariable, strValeur)
        Next

        ' strResString is ByVal, so the replacements only rebind the local parameter. The template
        ' stored in the language arrays stays intact for the next call.
        ResolveResString = strResString

    End Function

    ''' <summary>
    ''' Assigns every text for both languages, plus the four single unit strings. It must run before
    ''' any of these variables is read, because until then every array element and single string
    ''' holds Nothing. It assigns only constants, so a second call rewrites the same values. Each
    ''' entry needs both a français line and an anglais line. A slot that is left out stays Nothing
    ''' for that language only, and nothing else reports it.
    ''' </summary>
    Public Sub InitTraductionTextesEtMessages()

        '== Messages
        MSG_TEMP_MAX_AIR(enuLangues.français) = "Température maximum de l'air"
        MSG_TEMP_MAX_AIR(enuLangues.anglais) = "Maximum Air Temperature"
        MSG_TEMP_MIN_AIR(enuLangues.français) = "Température minimum de l'air"
        MSG_TEMP_MIN_AIR(enuLangues.anglais) = "Minimum Air Temperature"
        MSG_TEMP_MOY_AIR(enuLangues.français) = "Température moyenne de l'air"
        MSG_TEMP_MOY_AIR(enuLangues.anglais) = "Average Air Temperature"
        MSG_HUM_REL(enuLangues.français) = "Humidité relative"
        MSG_HUM_REL(enuLangues.anglais) = "Relative Humidity"
        MSG_PRÉCIP(enuLangues.français) = "Précipitations"
        MSG_PRÉCIP(enuLangues.anglais) = "Precipitations"
        MSG_HRE_DÉBUT_PLUIE(enuLangues.français) = "Heure de début de la pluie"
        MSG_HRE_DÉBUT_PLUIE(enuLangues.anglais) = "Hour for Beginning of Rain"
        MSG_RAD_SOLAIRE(enuLangues.français) = "Radiation solaire"
        MSG_RAD_SOLAIRE(enuLangues.anglais) = "Solar Radiation"
        MSG_TEMP_AIR_5CM(enuLangues.français) = "Température de l'air à 5 cm du sol"
        MSG_TEMP_AIR_5CM(enuLangues.anglais) = "Air Temperature at 5 cm above Ground"
        MSG_TEMP_SOL_5CM(enuLangues.français) = "Température du sol à 5 cm"
        MSG_TEMP_SOL_5CM(enuLangues.anglais) = "Soil Temperature at 5 cm"
        MSG_TEMP_SOL_10CM(enuLangues.français) = "Température du sol à 10 cm"
        MSG_TEMP_SOL_10CM(enuLangues.anglais) = "Soil Temperature at 10 cm"
        MSG_TEMP_SOL_20CM(enuLangues.français) = "Température du sol à 20 cm"
        MSG_TEMP_SOL_20CM(enuLangues.anglais) = "Soil Temperature at 20 cm"
        MSG_TEMP_SOL_50CM(enuLangues.français) = "Température du sol à 50 cm"
        MSG_TEMP_SOL_50CM(enuLangues.anglais) = "Soil Temperature at 50 cm"
        MSG_VIT_VENT(enuLangues.français) = "Vitesse du vent"
        MSG_VIT_VENT(enuLangues.anglais) = "Wind Speed"
        MSG_DIR_VENT(enuLangues.français) = "Direction du vent"
        MSG_DIR_VENT(enuLangues.anglais) = "Wind Direction"
        MSG_PRESSION_ATMOS(enuLangues.français) = "Pression atmosphérique"
        MSG_PRESSION_ATMOS(enuLangues.anglais) = "Atmospheric Pressure"
        MSG_MOUIL_FEUIL_IND_REL(enuLangues.français) = "Mouillure du feuillage (indice relatif)"
        MSG_MOUIL_FEUIL_IND_REL(enuLangues.anglais) = "Leaf Wetness (Relative Index)"
        MSG_MOUIL_FEUIL_NB_MIN(enuLangues.français) = "Mouillure du feuillage (nombre de minutes au-dessus du seuil)"
        MSG_MOUIL_FEUIL_NB_MIN(enuLangues.anglais) = "Leaf Wetness (Number of Minutes over Treshold)"
        MOIS_JANVIER(enuLangues.français) = "janvier"
        MOIS_JANVIER(enuLangues.anglais) = "January"
        MOIS_FÉVRIER(enuLangues.français) = "février"
        MOIS_FÉVRIER(enuLangues.anglais) = "February"
        MOIS_MARS(enuLangues.français) = "mars"
        MOIS_MARS(enuLangues.anglais) = "March"
        MOIS_AVRIL(enuLangues.français) = "avril"
        MOIS_AVRIL(enuLangues.anglais) = "April"
        MOIS_MAI(enuLangues.français) = "mai"
        MOIS_MAI(enuLangues.anglais) = "May"
        MOIS_JUIN(enuLangues.français) = "juin"
        MOIS_JUIN(enuLangues.anglais) = "June"
        MOIS_JUILLET(enuLangues.français) = "juillet"
        MOIS_JUILLET(enuLangues.anglais) = "July"
        MOIS_AOUT(enuLangues.français) = "août"
        MOIS_AOUT(enuLangues.anglais) = "August"
        MOIS_SEPTEMBRE(enuLangues.français) = "septembre"
        MOIS_SEPTEMBRE(enuLangues.anglais) = "September"
        MOIS_OCTOBRE(enuLangues.français) = "octobre"
        MOIS_OCTOBRE(enuLangues.anglais) = "October"
        MOIS_NOVEMBRE(enuLangues.français) = "novembre"
        MOIS_NOVEMBRE(enuLangues.anglais) = "November"
        MOIS_DÉCEMBRE(enuLangues.français) = "décembre"
        MOIS_DÉCEMBRE(enuLangues.anglais) = "December"
        ' Abbreviations of words that are already short have no period: mars, mai, juin, août,
        ' May, June and July. Callers must not assume a trailing dot or a fixed length.
        MOIS_JANVIER_ABRÉGÉ(enuLangues.français) = "janv." 'Abbreviation for janvier 
        MOIS_JANVIER_ABRÉGÉ(enuLangues.anglais) = "Jan." 'Abbreviation for January 
        MOIS_FÉVRIER_ABRÉGÉ(enuLangues.français) = "févr." 'Abbreviation for février
        MOIS_FÉVRIER_ABRÉGÉ(enuLangues.anglais) = "Feb." 'Abbreviation for February
        MOIS_MARS_ABRÉGÉ(enuLangues.français) = "mars" 'Abbreviation for mars
        MOIS_MARS_ABRÉGÉ(enuLangues.anglais) = "Mar." 'Abbreviation for March
        MOIS_AVRIL_ABRÉGÉ(enuLangues.français) = "avr." 'Abbreviation for avril
        MOIS_AVRIL_ABRÉGÉ(enuLangues.anglais) = "Apr." 'Abbreviation for April
        MOIS_MAI_ABRÉGÉ(enuLangues.français) = "mai" 'Abbreviation for mai
        MOIS_MAI_ABRÉGÉ(enuLangues.anglais) = "May" 'Abbreviation for May
        MOIS_JUIN_ABRÉGÉ(enuLangues.français) = "juin" 'Abbreviation for juin
        MOIS_JUIN_ABRÉGÉ(enuLangues.anglais) = "June" 'Abbreviation for June
        MOIS_JUILLET_ABRÉGÉ(enuLangues.français) = "juil." 'Abbreviation for juillet
        MOIS_JUILLET_ABRÉGÉ(enuLangues.anglais) = "July" 'Abbreviation for July
        MOIS_AOUT_ABRÉGÉ(enuLangues.français) = "août" 'Abbreviation for août
        MOIS_AOUT_ABRÉGÉ(enuLangues.anglais) = "Aug." 'Abbreviation for August
        MOIS_SEPTEMBRE_ABRÉGÉ(enuLangues.français) = "sept." 'Abbreviation for septembre
        MOIS_SEPTEMBRE_ABRÉGÉ(enuLangues.anglais) = "Sept." 'Abbreviation for September
        MOIS_OCTOBRE_ABRÉGÉ(enuLangues.français) = "oct." 'Abbreviation for octobre
        MOIS_OCTOBRE_ABRÉGÉ(enuLangues.anglais) = "Oct." 'Abbreviation for October
        MOIS_NOVEMBRE_ABRÉGÉ(enuLangues.français) = "nov." 'Abbreviation for novembre
        MOIS_NOVEMBRE_ABRÉGÉ(enuLangues.anglais) = "Nov." 'Abbreviation for November
        MOIS_DÉCEMBRE_ABRÉGÉ(enuLangues.français) = "déc." 'Abbreviation for décembre
        MOIS_DÉCEMBRE_ABRÉGÉ(enuLangues.anglais) = "Dec." 'Abbreviation for December
        MSG_ACCÈS_FICHIER_REFUSÉ(enuLangues.français) = "L'accès au fichier est refusé. Le fichier est utilisé par un autre usager ou par un autre programme." 'Message to show when access to file is denied
        MSG_ACCÈS_FICHIER_REFUSÉ(enuLangues.anglais) = "Access to file is denied. File is being used by another user or program." 'Message to show when access to file is denied
        ' The two vbNewLine constants leave a blank line between the two sentences. |1 appears in
        ' both sentences, and one pair fills both.
        MSG_AUCUN_GROUPE_ET_STATION_DANS_CHKLISTBOX(enuLangues.français) = "Il n'y a pas de groupe ni de stations météo pour l'année |1 dans la base de données de CIPRA." & vbNewLine & vbNewLine & "Veuillez démarrer CIPRA et ajouter des groupes et/ou activer des stations météo pour l'année |1." 'Message to use when checklistboxes (groups and stations) are empty 
        MSG_AUCUN_GROUPE_ET_STATION_DANS_CHKLISTBOX(enuLangues.anglais) = "Il n'y a pas de groupe ni de stations météo pour l'année |1 dans la base de données de CIPRA." & vbNewLine & vbNewLine & "Veuillez démarrer CIPRA et ajouter des groupes et/ou activer des stations météo pour l'année |1." 'Message to use when checklistboxes (groups and stations) are empty 
        MSG_DOSSIER_INEXISTANT(enuLangues.français) = "Ce dossier n'existe pas." 'Message to show when directory does not exist 
        MSG_DOSSIER_INEXISTANT(enuLangues.anglais) = "Ce dossier n'existe pas." 'Message to show when directory does not exist 
        ' This text holds no placeholder. The numbered form, which takes |1, is MSG_ERREUR_NO.
        MSG_ERREUR(enuLangues.français) = "Erreur!" 'Message to display in a Msg Box (error number: Erreur no |1!) 
        MSG_ERREUR(enuLangues.anglais) = "Error!" 'Message to display in a Msg Box (error number: Erreur no |1!) 
        MSG_ERREUR_NO(enuLangues.français) = "Erreur no |1" 'Message to display in a Msg Box (Erreur no |1!) 
        MSG_ERREUR_NO(enuLangues.anglais) = "Error no. |1" 'Message to display in a Msg Box (Erreur no |1!) 
        MSG_ERREUR_FONCTION_API_WRITEPRIVATEPROFILESTRING(enuLangues.français) = "Impossible d'écrire dans le fichier." 'Message to show when WritePrivateProfileString (API function) fails 
        MSG_ERREUR_FONCTION_API_WRITEPRIVATEPROFILESTRING(enuLangues.anglais) = "Impossible d'écrire dans le fichier." 'Message to show when WritePrivateProfileString (API function) fails 
        MSG_ERREUR_RÉDUIRE_FICHIER_LOG(enuLangues.français) = "CIPRA-Pommier Automatique a tenté de réduire la taille du fichier |1." & vbNewLine & vbNewLine & "Une erreur est survenue." 'Message to show when there is a problem reducing a log file 
        MSG_ERREUR_RÉDUIRE_FICHIER_LOG(enuLangues.anglais) = "CIPRA-Pommier Automatique a tenté de réduire la taille du fichier |1." & vbNewLine & vbNewLine & "Une erreur est survenue." 'Message to show when there is a problem reducing a log file 
        MSG_FICHIER_NON_TROUVÉ(enuLangues.français) = "Fichier non trouvé." 'Message to show when file is not found 
        MSG_FICHIER_NON_TROUVÉ(enuLangues.anglais) = "File not found." 'Message to show when file is not found 
        MSG_FICHIER_VIDE(enuLangues.français) = "Le fichier ne contient pas de données." 'Message to show when file is empty 
        MSG_FICHIER_VIDE(enuLangues.anglais) = "File is empty." 'Message to show when file is empty 
        MSG_FORMAT_FICHIER_INCORRECT(enuLangues.français) = "Format de fichier incorrect." 'Message to show when file is invalid 
        MSG_FORMAT_FICHIER_INCORRECT(enuLangues.anglais) = "Incorrect file format." 'Message to show when file is invalid 
        MSG_FORMAT_FICHIER_NON_RECONNU(enuLangues.français) = "Format de fichier non reconnu." 'Message to show when file format is not recognized 
        MSG_FORMAT_FICHIER_NON_RECONNU(enuLangues.anglais) = "Unrecognized file format." 'Message to show when file format is not recognized 
        ' The existing comments tie this singular form to one group and MSG_GROUPES_INEXISTANTS to
        ' several. Both take the year as |1 in two places.
        MSG_GROUPE_INEXISTANT(enuLangues.français) = "Ce groupe n'est pas dans la base de données de CIPRA, ou ne contient pas de station météo pour l'année |1." & vbNewLine & vbNewLine & "Veuillez désélectionner ce groupe, ou démarrer CIPRA et ajouter ce groupe et/ou activer des stations météo pour l'année |1." 'Message to use when one group is not ok 
        MSG_GROUPE_INEXISTANT(enuLangues.anglais) = "Ce groupe n'est pas dans la base de données de CIPRA, ou ne contient pas de station météo pour l'année |1." & vbNewLine & vbNewLine & "Veuillez désélectionner ce groupe, ou démarrer CIPRA et ajouter ce groupe et/ou activer des stations météo pour l'année |1." 'Message to use when one group is not ok 
        MSG_GROUPES_INEXISTANTS(enuLangues.français) = "Ces groupes ne sont pas dans la base de données de CIPRA, ou ne contiennent pas de station météo pour l'année |1." & vbNewLine & vbNewLine & "Veuillez désélectionner ces groupes, ou démarrer CIPRA et ajouter ces groupes et/ou activer des stations météo pour l'année |1." 'Message to use when more than one group is missing 
        MSG_GROUPES_INEXISTANTS(enuLangues.anglais) = "Ces groupes ne sont pas dans la base de données de CIPRA, ou ne contiennent pas de station météo pour l'année |1." & vbNewLine & vbNewLine & "Veuillez désélectionner ces groupes, ou démarrer CIPRA et ajouter ces groupes et/ou activer des stations météo pour l'année |1." 'Message to use when more than one group is missing 
        MSG_INITIALISATION(enuLangues.français) = "Initialisation..." & "" 'Word Initialisation
        MSG_INITIALISATION(enuLangues.anglais) = "Initialisation..." & "" 'Word Initialisation
        MSG_OK(enuLangues.français) = "Ok!" 'Word Ok
        MSG_OK(enuLangues.anglais) = "Ok!" 'Word Ok
        ' The same singular and plural split applies to stations. MSG_STATIONS_INEXISTANTES below
        ' also fills |1 in two places.
        MSG_STATION_INEXISTANTE(enuLangues.français) = "Cette station météo n'est pas dans la base de données de CIPRA, ou n'est pas activée pour l'année |1." & vbNewLine & vbNewLine & "Veuillez désélectionner cette station, ou démarrer CIPRA et ajouter cette station et/ou activer cette station pour l'année |1." 'Message to use when one station is not ok
        MSG_STATION_INEXISTANTE(enuLangues.anglais) = "Cette station météo n'est pas dans la base de données de CIPRA, ou n'est pas activée pour l'année |1." & vbNewLine & vbNewLine & "Veuillez désélectionner cette station, ou démarrer CIPRA et ajouter cette station et/ou activer cette station pour l'année |1." 'Message to use when one station is not ok
        MSG_STATIONS_INEXISTANTES(enuLangues.français) = "Ces stations météo ne sont pas dans la base de données de CIPRA, ou ne sont pas activées pour l'année |1." & vbNewLine & vbNewLine & "Veuillez désélectionner ces stations, ou démarrer CIPRA et ajouter ces stations et/ou activer ces stations pour l'année |1." 'Message to use when more than one station is not ok
        MSG_STATIONS_INEXISTANTES(enuLangues.anglais) = "Ces stations météo ne sont pas dans la base de données de CIPRA, ou ne sont pas activées pour l'année |1." & vbNewLine & vbNewLine & "Veuillez désélectionner ces stations, ou démarrer CIPRA et ajouter ces stations et/ou activer ces stations pour l'année |1." 'Message to use when more than one station is not ok
        MSG_STRUCTURE_BD_NON_RECONNUE(enuLangues.français) = "Structure de base de données non reconnue." 'Message to show when structure of CIPRA's database is not recognized 
        MSG_STRUCTURE_BD_NON_RECONNUE(enuLangues.anglais) = "Database structure not recognized." 'Message to show when structure of CIPRA's database is not recognized 
        MSG_SYNTAXE_COMMANDE_1(enuLangues.français) = "Syntaxe :" 'Message to show how to use command
        MSG_SYNTAXE_COMMANDE_1(enuLangues.anglais) = "Syntax:" 'Message to show how to use command
        ' Square brackets mark the optional parts of the syntax shown. The line is identical in
        ' both languages.
        MSG_SYNTAXE_COMMANDE_2(enuLangues.français) = "CipraPommierAutomatique[.exe] [/a] [/?]"
        MSG_SYNTAXE_COMMANDE_2(enuLangues.anglais) = "CipraPommierAutomatique[.exe] [/a] [/?]"
        MSG_SYNTAXE_COMMANDE_3(enuLangues.français) = "Paramètres :"
        MSG_SYNTAXE_COMMANDE_3(enuLangues.anglais) = "Parameters:"
        ' Chr(9) is a tab between the switch and its description, so the descriptions of /a and /?
        ' start at the same tab stop. These strings only describe the switches; nothing in this
        ' module reads the command line.
        MSG_SYNTAXE_COMMANDE_4(enuLangues.français) = "/a" & Chr(9) & " Mise à jour automatique des données météo et des prévisions météo, production des rapports, puis fermeture de l'application."
        MSG_SYNTAXE_COMMANDE_4(enuLangues.anglais) = "/a" & Chr(9) & " Mise à jour automatique des données météo et des prévisions météo, production des rapports, puis fermeture de l'application."
        MSG_SYNTAXE_COMMANDE_5(enuLangues.français) = "/?" & Chr(9) & " Affiche de l'aide sur la commande."
        MSG_SYNTAXE_COMMANDE_5(enuLangues.anglais) = "/?" & Chr(9) & " Affiche de l'aide sur la commande."
        MSG_SYNTAXE_COMMANDE_PARAMÈTRE_INVALIDE(enuLangues.français) = "Paramètre invalide : |1" 'Message to show when an invalid parameter is given
        MSG_SYNTAXE_COMMANDE_PARAMÈTRE_INVALIDE(enuLangues.anglais) = "Invalid parameter: |1" 'Message to show when an invalid parameter is given
        MSG_VEUILLEZ_DÉMARRER_Msg1(enuLangues.français) = "Veuillez démarrer le logiciel et indiquer l'emplacement des fichiers Cipra.ini et Cipra.mdb." 'Message to use in VEUILLEZ_DÉMARRER procedure 
        MSG_VEUILLEZ_DÉMARRER_Msg1(enuLangues.anglais) = "Veuillez démarrer le logiciel et indiquer l'emplacement des fichiers Cipra.ini et Cipra.mdb." 'Message to use in VEUILLEZ_DÉMARRER procedure 
        MSG_VEUILLEZ_DÉMARRER_Msg2(enuLangues.français) = "Veuillez démarrer le logiciel et indiquer l'emplacement des dossiers «année» contenant les fichiers de données météo." 'Message to use in VEUILLEZ_DÉMARRER procedure 
        MSG_VEUILLEZ_DÉMARRER_Msg2(enuLangues.anglais) = "Veuillez démarrer le logiciel et indiquer l'emplacement des dossiers «année» contenant les fichiers de données météo." 'Message to use in VEUILLEZ_DÉMARRER procedure 
        MSG_VEUILLEZ_DÉMARRER_Msg3(enuLangues.français) = "Veuillez démarrer le logiciel et indiquer l'emplacement ainsi que le nom de fichier pour le rapport synthèse." 'Message to use in VEUILLEZ_DÉMARRER procedure 
        MSG_VEUILLEZ_DÉMARRER_Msg3(enuLangues.anglais) = "Veuillez démarrer le logiciel et indiquer l'emplacement ainsi que le nom de fichier pour le rapport synthèse." 'Message to use in VEUILLEZ_DÉMARRER procedure 
        MSG_VEUILLEZ_DÉMARRER_Msg4(enuLangues.français) = "Veuillez démarrer le logiciel et indiquer l'emplacement ainsi que le nom de fichier pour le rapport météo." 'Message to use in VEUILLEZ_DÉMARRER procedure 
        MSG_VEUILLEZ_DÉMARRER_Msg4(enuLangues.anglais) = "Veuillez démarrer le logiciel et indiquer l'emplacement ainsi que le nom de fichier pour le rapport météo." 'Message to use in VEUILLEZ_DÉMARRER procedure 
        MSG_VEUILLEZ_DÉMARRER_Msg5(enuLangues.français) = "Veuillez démarrer le logiciel et sélectionner les stations météo." 'Message to use in VEUILLEZ_DÉMARRER procedure 
        MSG_VEUILLEZ_DÉMARRER_Msg5(enuLangues.anglais) = "Veuillez démarrer le logiciel et sélectionner les stations météo." 'Message to use in VEUILLEZ_DÉMARRER procedure 
        MÀJ_DONNÉES_MÉTÉO(enuLangues.français) = "Mise à jour des données météorologiques..." 'Refering to the word météorologique sing.
        MÀJ_DONNÉES_MÉTÉO(enuLangues.anglais) = "Updating of meteorological data..." 'Refering to the word meteorological sing.
        ' Both versions end with a space so a message can be appended directly. French keeps a
        ' space before the colon and English does not. MÀJ_Msg1 below also ends in ": ".
        MÀJ_LIGNE_NO(enuLangues.français) = "Ligne |1 : " 'To Display Line No.
        MÀJ_LIGNE_NO(enuLangues.anglais) = "Line |1: " 'To Display Line No.
        MÀJ_Msg1(enuLangues.français) = "Ligne non trouvée: " 'Msg to User, Line Not Found
        MÀJ_Msg1(enuLangues.anglais) = "Line not found: " 'Msg to User, Line Not Found
        ' |2 sits directly before "h00", so the value passed must be the bare hour. "14" yields
        ' "14h00", while "14h" would give "14hh00".
        MÀJ_Msg2(enuLangues.français) = "Le fichier de CIPRA contient des données pour le |1 à |2h00. Il est impossible d'ajouter plus de données météorologiques pour cette année." 'Msg to User, Date is invalid
        MÀJ_Msg2(enuLangues.anglais) = "The CIPRA file contains data for |1 at |2h00. It is not possible to add more meteorological data for this year." 'Msg to User, Date is invalid
        MÀJ_Msg3(enuLangues.français) = "Il n'y a pas de nouvelles données météorologiques à ajouter pour cette station." 'Msg to User, There is no new meteorological data in the CSV file
        MÀJ_Msg3(enuLangues.anglais) = "There is no new meteorological data to add from this station." 'Msg to User, There is no new meteorological data in the CSV file
        MÀJ_Msg4(enuLangues.français) = "Les nouvelles données météorologiques de cette station ne seront pas entièrement intégrées au fichier de CIPRA." 'Msg to User, There is missing data in the CSV file
        MÀJ_Msg4(enuLangues.anglais) = "The new meteorological data for this station will not be integrated completely into CIPRA file." 'Msg to User, There is missing data in the CSV file
        MÀJ_Msg5(enuLangues.français) = "Les données vont être créées en faisant la moyenne des données de l'heure précédente et de l'heure suivante." 'Message to use in UpdateMeteorologicalData_Msg5 function
        MÀJ_Msg5(enuLangues.anglais) = "The missing data will be created by averaging the previous and the following hour data." 'Message to use in UpdateMeteorologicalData_Msg5 function
        ' This follows the same pattern, with |2 directly before "h00". The English text has no
        ' "at", so "|2" = "14" reads "day |1 14h00".
        MÀJ_Msg6(enuLangues.français) = "Le fichier ne contient pas les données météorologiques du jour |1 à |2h00." 'Msg to User, Date is not found in the CSV file
        MÀJ_Msg6(enuLangues.anglais) = "The file does not contain meteorological data for day |1 |2h00." 'Msg to User, Date is not found in the CSV file
        MÀJ_Msg7(enuLangues.français) = "Le jour de l'année est invalide." 'Msg to User, Day of year is invalid
        MÀJ_Msg7(enuLangues.anglais) = "Day of year is invalid." 'Msg to User, Day of year is invalid
        MÀJ_Msg8(enuLangues.français) = "L'heure est invalide." 'Msg to User, Hour is invalid
        MÀJ_Msg8(enuLangues.anglais) = "Hour is invalid." 'Msg to User, Hour is invalid
        MÀJ_Msg9(enuLangues.français) = "Une ou plusieurs valeurs sont invalides." 'Msg to User, One or more values are invalid
        MÀJ_Msg9(enuLangues.anglais) = "One or more values are invalid." 'Msg to User, One or more values are invalid
        MÀJ_Msg10(enuLangues.français) = "L'année, le jour ou l'heure de la ligne |1 ne suit pas les données de la ligne |2." 'Message to use in ConvertCSVFileString_Msg10 function
        MÀJ_Msg10(enuLangues.anglais) = "The year, day or hour in line |1 does not follow the data in the line |2." 'Message to use in ConvertCSVFileString_Msg10 function
        MÀJ_Msg11(enuLangues.français) = "La ligne est invalide." 'Msg to User, Line is invalid
        MÀJ_Msg11(enuLangues.anglais) = "Invalid line." 'Msg to User, Line is invalid
        ' There are four tokens: |1 before the colon, then |2, |3 and |4 as a list. The two
        ' vbNewLine joins make a three-line message.
        MÀJ_Msg13(enuLangues.français) = "|1 : |2, |3 et |4" & vbNewLine & _
                                         "Il semble y avoir une trop grande variation entre les valeurs." & vbNewLine & _
                                         "Veuillez démarrer CIPRA, afficher le graphique puis corriger les valeurs en utilisant la grille de correction." 'Message to use in CorrectInvalidValuesMeteorological_Msg13 function
        MÀJ_Msg13(enuLangues.anglais) = "|1: |2, |3 and |4" & vbNewLine & _
                                        "There seems to be too much variation between the values." & vbNewLine & _
                                        "Veuillez démarrer CIPRA, afficher le graphique puis corriger les valeurs en utilisant la grille de correction." 'Message to use in CorrectInvalidValuesMeteorological_Msg13 function
        MÀJ_Msg14(enuLangues.français) = "Erreur inattendue." 'Message to use in CorrectInvalidValuesMeteorological_Msg14 function
        MÀJ_Msg14(enuLangues.anglais) = "Unexpected error." 'Message to use in CorrectInvalidValuesMeteorological_Msg14 function
        MÀJ_Msg15(enuLangues.français) = "Valeur invalide." 'Message to use in CorrectInvalidValuesMeteorological_Msg15 function
        MÀJ_Msg15(enuLangues.anglais) = "Invalid value." 'Message to use in CorrectInvalidValuesMeteorological_Msg15 function
        MÀJ_Msg16(enuLangues.français) = "CIPRA-Pommier Automatique ne peut pas faire la correction parce qu'il n'y a pas de valeur précédente." 'Message to use in CorrectInvalidValuesMeteorological_Msg16 function
        MÀJ_Msg16(enuLangues.anglais) = "CIPRA-Pommier Automatique cannot make the correction because there is no previous value." 'Message to use in CorrectInvalidValuesMeteorological_Msg16 function
        MÀJ_Msg17(enuLangues.français) = "CIPRA-Pommier Automatique ne peut pas faire la correction parce qu'il n'y a pas de valeur précédente valide." 'Message to use in CorrectInvalidValuesMeteorological_Msg17 function
        MÀJ_Msg17(enuLangues.anglais) = "CIPRA-Pommier Automatique cannot make the correction because there is no valid previous value." 'Message to use in CorrectInvalidValuesMeteorological_Msg17 function
        MÀJ_Msg18(enuLangues.français) = "CIPRA-Pommier Automatique ne peut pas faire la correction parce qu'il n'y a pas de valeur suivante." 'Message to use in CorrectInvalidValuesMeteorological_Msg18 function
        MÀJ_Msg18(enuLangues.anglais) = "CIPRA-Pommier Automatique cannot make the correction because there is no next value." 'Message to use in CorrectInvalidValuesMeteorological_Msg18 function
        MÀJ_Msg19(enuLangues.français) = "CIPRA-Pommier Automatique ne peut pas faire la correction parce qu'il n'y a pas de valeur suivante valide." 'Message to use in CorrectInvalidValuesMeteorological_Msg19 function
        MÀJ_Msg19(enuLangues.anglais) = "CIPRA-Pommier Automatique cannot make the correction because there is no valid next value." 'Message to use in CorrectInvalidValuesMeteorological_Msg19 function
        MÀJ_Msg20(enuLangues.français) = "CIPRA-Pommier Automatique ne peut pas faire la correction parce qu'il y a plus de 3 heures d'écart entre la valeur précédente valide et la valeur suivante valide." 'Message to use in CorrectInvalidValuesMeteorological_Msg20 function
        MÀJ_Msg20(enuLangues.anglais) = "CIPRA-Pommier Automatique cannot make the correction because there is a difference of over 3 hours between the valid previous value and the valid next value." 'Message to use in CorrectInvalidValuesMeteorological_Msg20 function
        MÀJ_Msg21(enuLangues.français) = "CIPRA-Pommier Automatique a fait la correction." 'Message to use in CorrectInvalidValuesMeteorological_Msg21 function
        MÀJ_Msg21(enuLangues.anglais) = "CIPRA-Pommier Automatique has made the correction." 'Message to use in CorrectInvalidValuesMeteorological_Msg21 function
        MÀJ_Msg22(enuLangues.français) = "La valeur est invalide." 'Message to use in CorrectInvalidValuesMeteorological_Msg22 function
        MÀJ_Msg22(enuLangues.anglais) = "Invalid value." 'Message to use in CorrectInvalidValuesMeteorological_Msg22 function
        MÀJ_Msg23(enuLangues.français) = "Nouvelle valeur" 'Message to use in CorrectInvalidValuesMeteorological_Msg23 function
        MÀJ_Msg23(enuLangues.anglais) = "New value" 'Message to use in CorrectInvalidValuesMeteorological_Msg23 function
        ' |1 is used twice and filled by one pair. With "|1" = "0", the English text reads "Values
        ' between -5 and 0 are reset to 0."
        MÀJ_Msg24(enuLangues.français) = "Les valeurs entre -5 et |1 sont ramenées à |1." 'Dans intValeur > dblValeurMaximum(intTypeCourbe) Then, |1  = dblValeurMaximum(intTypeCourbe)
        MÀJ_Msg24(enuLangues.anglais) = "Values between -5 and |1 are reset to |1." 'Dans intValeur > dblValeurMaximum(intTypeCourbe) Then, |1  = dblValeurMaximum(intTypeCourbe)
        ' Unlike MÀJ_Msg24, the bounds 103, 110 and 100 here, and -10 and 0 below, are fixed in
        ' the text. Nothing substitutes them, so changing them means editing both language lines.
        MÀJ_Msg25(enuLangues.français) = "Les valeurs entre 103 et 110 sont ramenées à 100."
        MÀJ_Msg25(enuLangues.anglais) = "Values between 103 and 110 are reset to 100."
        MÀJ_Msg26(enuLangues.français) = "Les valeurs entre -10 et 0 sont ramenées à 0."
        MÀJ_Msg26(enuLangues.anglais) = "Values between -10 and 0 are reset to 0."
        MÀJ_Msg27(enuLangues.français) = "|1 : |2" & vbNewLine & _
                                         "La valeur est très élevée." & vbNewLine & _
                                         "Veuillez démarrer CIPRA, afficher le graphique puis corriger la valeur en utilisant la grille de correction." 'Message to use in CorrectInvalidValuesMeteorological_Msg27 function
        MÀJ_Msg27(enuLangues.anglais) = "|1: |2" & vbNewLine & _
                                        "The value is very high." & vbNewLine & _
                                        "Veuillez démarrer CIPRA, afficher le graphique puis corriger la valeur en utilisant la grille de correction." 'Message to use in CorrectInvalidValuesMeteorological_Msg27 function
        MÀJ_Msg28(enuLangues.français) = "Corrigez le fichier puis redémarrez le logiciel."
        MÀJ_Msg28(enuLangues.anglais) = "Corrigez le fichier puis redémarrez le logiciel."
        ' Takes two values, |1 for the start of the gap and |2 for its end, in that order in both
        ' languages.
        MÀJ_Msg29(enuLangues.français) = "Le fichier ne contient pas de données entre le |1 et le |2." 'Message to show when file does not contain data for a certain period 
        MÀJ_Msg29(enuLangues.anglais) = "The file contains no data between |1 and |2." 'Message to show when file does not contain data for a certain period 
        ' The wording is the same as FICH_NE_CONTIENT_PAS_LA_BONNE_ANNÉE_Msg2. They are separate
        ' variables, so editing one does not change the other.
        MÀJ_Msg30(enuLangues.français) = "Le fichier contient des données de l'année |1. Le fichier est endommagé ou ne devrait pas être dans le dossier |2." 'Message to show when file does not contain data for the good year 
        MÀJ_Msg30(enuLangues.anglais) = "The file contains data from the year |1. File is corrupted or should not be in the |2 folder." 'Message to show when file does not contain data for the good year 
        ' The text itself wraps |1 in single quotes, so the value passed should not carry its own
        ' quotes.
        MÀJ_Msg31(enuLangues.français) = "Il n'y a pas de groupe '|1' dans la base de données de CIPRA." & vbNewLine & "Veuillez démarrer le logiciel et désélectionner ce groupe, ou démarrer CIPRA et ajouter ce groupe." 'Message to use in MakeSureStationAndGroupsSelectedAreOKForTheChosenYear_Msg31 function
        MÀJ_Msg31(enuLangues.anglais) = "Il n'y a pas de groupe '|1' dans la base de données de CIPRA." & vbNewLine & "Veuillez démarrer le logiciel et désélectionner ce groupe, ou démarrer CIPRA et ajouter ce groupe."
        ' |1 appears twice and is filled by a single "|1" pair.
        MÀJ_Msg32(enuLangues.français) = "Il n'y a pas de station météo pour l'année |1 dans le groupe '|2' dans la base de données de CIPRA." & vbNewLine & "Veuillez démarrer le logiciel et désélectionner ce groupe, ou démarrer CIPRA et ajouter des stations pour l'année |1 dans ce groupe." 'Message to use in MakeSureStationAndGroupsSelectedAreOKForTheChosenYear_Msg32 function
        MÀJ_Msg32(enuLangues.anglais) = "Il n'y a pas de station météo pour l'année |1 dans le groupe '|2' dans la base de données de CIPRA." & vbNewLine & "Veuillez démarrer le logiciel et désélectionner ce groupe, ou démarrer CIPRA et ajouter des stations pour l'année |1 dans ce groupe." 'Message to use in MakeSureStationAndGroupsSelectedAreOKForTheChosenYear_Msg32 function
        ' The placeholder order differs from MÀJ_Msg32. Here |1 is the station and |2 the year,
        ' while there |1 is the year and |2 the group. Tokens are passed explicitly, so the
        ' argument pairs must follow this text, not the other message's order.
        MÀJ_Msg33(enuLangues.français) = "Il n'y a pas de station météo '|1' pour l'année |2 dans la base de données de CIPRA." & vbNewLine & "Veuillez démarrer le logiciel et désélectionner cette station, ou démarrer CIPRA et ajouter cette station pour l'année |2."
        MÀJ_Msg33(enuLangues.anglais) = "Il n'y a pas de station météo '|1' pour l'année |2 dans la base de données de CIPRA." & vbNewLine & "Veuillez démarrer le logiciel et désélectionner cette station, ou démarrer CIPRA et ajouter cette station pour l'année |2."
        MÀJ_Msg34(enuLangues.français) = "Il n'y a pas de stations météo pour la mise à jour des données météorologiques."
        MÀJ_Msg34(enuLangues.anglais) = "Il n'y a pas de stations météo pour la mise à jour des données météorologiques."
        MÀJ_PRÉV_MÉTÉO(enuLangues.français) = "Mise à jour des prévisions météorologiques..."
        MÀJ_PRÉV_MÉTÉO(enuLangues.anglais) = "Updating of weather forecast..."
        MÀJ_Msg35(enuLangues.français) = "Il n'y a pas de nom de fichier de prévisions météo pour la mise à jour des prévisions météorologiques."
        MÀJ_Msg35(enuLangues.anglais) = "Il n'y a pas de nom de fichier de prévisions météo pour la mise à jour des prévisions météorologiques."
        PRODUCTION_RAPPORT_SYNTHÈSE(enuLangues.français) = "Production du rapport synthèse..." 'Production du rapport synthèse en cours...
        PRODUCTION_RAPPORT_SYNTHÈSE(enuLangues.anglais) = "Production du rapport synthèse..." 'Production du rapport synthèse en cours...
        RAPPORT_SYNTHÈSE_Msg1(enuLangues.français) = "Données non disponibles" 'Msg 1, Données non disponibles
        RAPPORT_SYNTHÈSE_Msg1(enuLangues.anglais) = "Data not available" 'Msg 1, Données non disponibles
        RAPPORT_SYNTHÈSE_Msg2(enuLangues.français) = "Aucun élément sélectionné (insectes, maladies ou autres)!" 'Msg 2, Aucun élément sélectionné (insectes, maladies ou autres)!
        RAPPORT_SYNTHÈSE_Msg2(enuLangues.anglais) = "Aucun élément sélectionné (insectes, maladies ou autres)!" 'Msg 2, Aucun élément sélectionné (insectes, maladies ou autres)!
        RAPPORT_SYNTHÈSE_Msg3(enuLangues.français) = "Il n'y a pas de stations météo pour le rapport synthèse." 'Msg 3, Aucune station météo n'est activée (zéro) pour l'année en cours => Impossible de produire le rapport synthèse.
        RAPPORT_SYNTHÈSE_Msg3(enuLangues.anglais) = "Il n'y a pas de stations météo pour le rapport synthèse." 'Msg 3, Aucune station météo n'est activée (zéro) pour l'année en cours => Impossible de produire le rapport synthèse.
        'Module modUtilitaireFichier
        FICH_VIDE_Msg2(enuLangues.français) = "Le fichier ne contient pas de données."
        FICH_VIDE_Msg2(enuLangues.anglais) = "File is empty."
        ' Same text as MÀJ_Msg30, with |1 the year and |2 the folder, as the wording reads. Keep
        ' both in step by hand.
        FICH_NE_CONTIENT_PAS_LA_BONNE_ANNÉE_Msg2(enuLangues.français) = "Le fichier contient des données de l'année |1. Le fichier est endommagé ou ne devrait pas être dans le dossier |2."
        FICH_NE_CONTIENT_PAS_LA_BONNE_ANNÉE_Msg2(enuLangues.anglais) = "The file contains data from the year |1. File is corrupted or should not be in the |2 folder."
        'Erreur fichier
        ERR_FICHIER_Msg8(enuLangues.français) = "L'accès au fichier est refusé. Le fichier est utilisé par un autre usager ou par un autre programme."
        ERR_FICHIER_Msg8(enuLangues.anglais) = "Access to file is denied. File is being used by another user or program."
        ERR_FICHIER_Msg9(enuLangues.français) = "Le fichier est protégé (lecture seulement)."
        ERR_FICHIER_Msg9(enuLangues.anglais) = "The file is protected (read only)."
        'Mise à jour (cahier rose)
        ORGANISMBAS_MettreFichCipOuPrvDansTableauA_Msg1(enuLangues.français) = "Le fichier ne contient pas de données à |1h00."
        ORGANISMBAS_MettreFichCipOuPrvDansTableauA_Msg1(enuLangues.anglais) = "Le fichier ne contient pas de données à |1h00."
        ORGANISMBAS_MettreFichCipOuPrvDansTableauA_Msg2(enuLangues.français) = "Le fichier ne contient pas de données pour le |1 à |2h00."
        ORGANISMBAS_MettreFichCipOuPrvDansTableauA_Msg2(enuLangues.anglais) = "Le fichier ne contient pas de données pour le |1 à |2h00."
        ORGANISMBAS_MettreFichCipOuPrvDansTableauA_Msg3(enuLangues.français) = "Le fichier ne contient pas de données pour le |1."
        ORGANISMBAS_MettreFichCipOuPrvDansTableauA_Msg3(enuLangues.anglais) = "Le fichier ne contient pas de données pour le |1."
        ORGANISMBAS_MettreFichPrvDansTableauA_Msg1(enuLangues.français) = "Les prévisions météorologiques du fichier |1 ne peuvent pas être utilisées : trop d'heures sont manquantes entre la dernière donnée météorologique enregistrée et la première prévision météorologique disponible."
        ORGANISMBAS_MettreFichPrvDansTableauA_Msg1(enuLangues.anglais) = "Weather forecast data in |1 file can not be used: too many hours are missing between the last observed meteorological data and the first weather forecast data."
        ORGANISMBAS_MettreFichPrvDansTableauA_Msg2(enuLangues.français) = "Les prévisions météorologiques du fichier |1 ne peuvent pas être utilisées : le fichier n'est pas à jour."
        ORGANISMBAS_MettreFichPrvDansTableauA_Msg2(enuLangues.anglais) = "Weather forecast data in |1 file can not be used: the file is not up to date."
        'Modules des rapports
        'Module OrganismeBas
        NOM_STATION_PARENTHÈSES_Msg1(enuLangues.français) = " (station |1)"
        NOM_STATION_PARENTHÈSES_Msg1(enuLangues.anglais) = " (station |1)"
        'Module modRapORapSynt
        RAP_O_RapSyntTitre(enuLangues.français) = "Rapport synthèse : prévisions des ravageurs" 'Mise à jour du 8 avril 2008 (avant on mettait juste ravageurs)
        RAP_O_RapSyntTitre(enuLangues.anglais) = "Summary Report: Pests and Diseases Forecast" 'Mise à jour du 8 avril 2008 (avant on mettait juste ravageurs)
        RAP_O_LégendePrév(enuLangues.français) = "Légende : *=prévision"
        RAP_O_LégendePrév(enuLangues.anglais) = "Legend: *=forecast"
        RAP_O_LégendeNormales(enuLangues.français) = "N=normales"
        RAP_O_LégendeNormales(enuLangues.anglais) = "N=normals"
        ' The DJ/DD abbreviation explained here must match RAP_O_DegrésJoursAbrégé and the one
        ' inside RAP_O_StadesDJcum.
        RAP_O_LégendeDegJrs(enuLangues.français) = "DJ=degrés-jours"
        RAP_O_LégendeDegJrs(enuLangues.anglais) = "DD=degree days"
        'Module CULTUREFRM
        CULTUREFRM_optCalculMouillure1(enuLangues.français) = "Calcul de mouillure (MacHardy 1996)"
        CULTUREFRM_optCalculMouillure1(enuLangues.anglais) = "Wetness estimation (MacHardy 1996)"
        'Module modRapPomDMBase
        'Modifié le 8 avril 2008
        RAP_Base(enuLangues.français) = "base = "
        RAP_Base(enuLangues.anglais) = "Base = "
        RAP_JrMs(enuLangues.français) = "Jr Ms"
        RAP_JrMs(enuLangues.anglais) = "DayMo"
        'Module modRapPomDMObstPom
        'Modifications pour les traductions du 8 avril 2008
        RAP_O_ActivitéMoy_1(enuLangues.français) = "%Activité"
        RAP_O_ActivitéMoy_1(enuLangues.anglais) = "%Average"
        RAP_O_ActivitéMoy_2(enuLangues.français) = "moyenne"
        RAP_O_ActivitéMoy_2(enuLangues.anglais) = "Activity"
        RAP_O_ActivitéPonte_1(enuLangues.français) = "%Activité"
        ' The trailing hyphen carries the word over into "laying" in the next piece.
        RAP_O_ActivitéPonte_1(enuLangues.anglais) = "% Egg-"
        RAP_O_ActivitéPonte_2(enuLangues.français) = "de ponte"
        RAP_O_ActivitéPonte_2(enuLangues.anglais) = "laying"
        ' The French wording fits in two pieces, so its third piece is a single space rather than
        ' a word. English uses all three pieces.
        RAP_O_ActivitéPonte_3(enuLangues.français) = " "
        RAP_O_ActivitéPonte_3(enuLangues.anglais) = "Activity"
        RAP_O_BrunisVas_1(enuLangues.français) = "% bruni."
        RAP_O_BrunisVas_1(enuLangues.anglais) = "% Low"
        RAP_O_BrunisVas_2(enuLangues.français) = "vascul."
        RAP_O_BrunisVas_2(enuLangues.anglais) = "Temp."
        RAP_O_BrunisVas_3(enuLangues.français) = " "
        RAP_O_BrunisVas_3(enuLangues.anglais) = "Breakdo."
        ' This is the bare unit; RAP_M_Celsius holds the parenthesized "(°C)". Both are single
        ' strings set only here, so they hold Nothing until InitTraductionTextesEtMessages runs.
        RAP_O_Celsius = "°C"
        RAP_O_DegrésJoursAbrégé(enuLangues.français) = "DJ"
        RAP_O_DegrésJoursAbrégé(enuLangues.anglais) = "DD"
        RAP_O_HreDébut_1(enuLangues.français) = "Heure"
        RAP_O_HreDébut_1(enuLangues.anglais) = "Hour"
        RAP_O_HreDébut_2(enuLangues.français) = "début"
        RAP_O_HreDébut_2(enuLangues.anglais) = "Begin"
        ' The same short pair recurs in RAP_O_HreFin_3, RAP_Heure_2, RAP_O_HreDébPluieAbrégé_4 and
        ' RAP_O_HreDébPluie_4. Changing one without the others makes the headings disagree.
        RAP_O_HreDébut_3(enuLangues.français) = "(H.N.)"
        RAP_O_HreDébut_3(enuLangues.anglais) = "(S.T.)"
        RAP_O_HreFin_1(enuLangues.français) = "Heure"
        RAP_O_HreFin_1(enuLangues.anglais) = "Hour"
        RAP_O_HreFin_2(enuLangues.français) = "fin"
        RAP_O_HreFin_2(enuLangues.anglais) = "End"
        RAP_O_HreFin_3(enuLangues.français) = "(H.N.)"
        RAP_O_HreFin_3(enuLangues.anglais) = "(S.T.)"
        RAP_O_JrMsDébPluie_1(enuLangues.français) = "Jr Ms"
        RAP_O_JrMsDébPluie_1(enuLangues.anglais) = "DayMo"
        RAP_O_JrMsDébPluie_2(enuLangues.français) = "début"
        RAP_O_JrMsDébPluie_2(enuLangues.anglais) = "Begin"
        RAP_O_JrMsDébPluie_3(enuLangues.français) = "pluie"
        RAP_O_JrMsDébPluie_3(enuLangues.anglais) = "Rain"
        RAP_O_JrMsDébut_1(enuLangues.français) = "Jr Ms"
        RAP_O_JrMsDébut_1(enuLangues.anglais) = "DayMo"
        RAP_O_JrMsDébut_2(enuLangues.français) = "début"
        RAP_O_JrMsDébut_2(enuLangues.anglais) = "Begin"
        RAP_O_NbHresActivité_1(enuLangues.français) = "Nb hres"
        RAP_O_NbHresActivité_1(enuLangues.anglais) = "Nb Hours"
        RAP_O_NbHresActivité_2(enuLangues.français) = "haute"
        RAP_O_NbHresActivité_2(enuLangues.anglais) = "High"
        RAP_O_NbHresActivité_3(enuLangues.français) = "activité"
        RAP_O_NbHresActivité_3(enuLangues.anglais) = "Activity"
        RAP_O_NuitFavorable(enuLangues.français) = "Nuits favorables (au moins 6 heures d'activité >= 85%)"
        RAP_O_NuitFavorable(enuLangues.anglais) = "Favourable nights (at least 6 hours of activity >= 85%)"
        RAP_O_PériodesDInfection_1(enuLangues.français) = "Périodes avec indice d'infection >= 1 :"
        RAP_O_PériodesDInfection_1(enuLangues.anglais) = "Periods with infection index >= 1:"
        RAP_O_PériodesDInfection_2(enuLangues.français) = "(1 correspondant à une sévérité minimum)"
        RAP_O_PériodesDInfection_2(enuLangues.anglais) = "(1 corresponding to minimum severity)"
        ' The heading takes one value after the semicolon inside the parentheses, passed as the
        ' "|1" pair.
        RAP_O_StadesDJcum(enuLangues.français) = "Stades (DJ cum.; |1)"
        RAP_O_StadesDJcum(enuLangues.anglais) = "Stages (cum. DD; |1)"
        'Module modRapMétéoHeure
        'Mise à jour (cahier rose)
        RAP_Heure_1(enuLangues.français) = "Heure"
        RAP_Heure_1(enuLangues.anglais) = "Hour"
        RAP_Heure_2(enuLangues.français) = "(H.N.)"
        RAP_Heure_2(enuLangues.anglais) = "(S.T.)"
        'Module modRapMétéoHoraire
        RAP_M_Celsius = "(°C)"
        RAP_M_mm = "(mm)"
        RAP_M_Préc(enuLangues.français) = "Préc."
        RAP_M_Préc(enuLangues.anglais) = "Ppt."
        RAP_M_TempMoy_1(enuLangues.français) = "Temp."
        RAP_M_TempMoy_1(enuLangues.anglais) = "Mean"
        RAP_M_TempMoy_2(enuLangues.français) = "moy."
        RAP_M_TempMoy_2(enuLangues.anglais) = "Temp."
        'Module modRapORapSup
        RAP_O_EntetePériodeInfectionFichTxt(enuLangues.français) = "|---Période d'infection----|"
        RAP_O_EntetePériodeInfectionFichTxt(enuLangues.anglais) = "|-----Infection Period-----|"
        RAP_O_HreDébPluieAbrégé_1(enuLangues.français) = "Heure"
        RAP_O_HreDébPluieAbrégé_1(enuLangues.anglais) = "Hour"
        RAP_O_HreDébPluieAbrégé_2(enuLangues.français) = "début"
        RAP_O_HreDébPluieAbrégé_2(enuLangues.anglais) = "Begin"
        RAP_O_HreDébPluieAbrégé_3(enuLangues.français) = "pluie"
        RAP_O_HreDébPluieAbrégé_3(enuLangues.anglais) = "Rain"
        RAP_O_HreDébPluieAbrégé_4(enuLangues.français) = "(H.N.)"
        RAP_O_HreDébPluieAbrégé_4(enuLangues.anglais) = "(S.T.)"
        RAP_O_IndiceInfection_1(enuLangues.français) = "Indice"
        RAP_O_IndiceInfection_1(enuLangues.anglais) = "Infect."
        RAP_O_IndiceInfection_2(enuLangues.français) = "infect."
        RAP_O_IndiceInfection_2(enuLangues.anglais) = "Index"
        RAP_O_InfectionEnCours(enuLangues.français) = "Infection en cours :"
        RAP_O_InfectionEnCours(enuLangues.anglais) = "Infection in progress:"
        ' The four names in this legend match RAP_O_SévMinimum, RAP_O_SévLégère, RAP_O_SévMoyenne
        ' and RAP_O_SévÉlevée. Index 1 also matches the wording of RAP_O_PériodesDInfection_2.
        ' Change them together.
        RAP_O_LégendeIndiceInfection(enuLangues.français) = "Légende indice d'infection : 1=sévérité minimum  2=légère  3=moyenne  4=élevée"
        RAP_O_LégendeIndiceInfection(enuLangues.anglais) = "Infection index legend: 1=minimum severity  2=light  3=moderate  4=high"
        RAP_O_PasDInfectionEnCours(enuLangues.français) = "Il n'y a pas d'infection en cours."
        RAP_O_PasDInfectionEnCours(enuLangues.anglais) = "No infection in progress."
        RAP_O_PérMouillure_1(enuLangues.français) = "Période"
        RAP_O_PérMouillure_1(enuLangues.anglais) = "Wetness"
        RAP_O_PérMouillure_2(enuLangues.français) = "mouil."
        RAP_O_PérMouillure_2(enuLangues.anglais) = "Period"
        RAP_O_PérMouillure_3(enuLangues.français) = "(hrs)"
        RAP_O_PérMouillure_3(enuLangues.anglais) = "(hrs)"
        ' These labels are listed alphabetically by variable name, not by severity. The legend
        ' above gives the order: 1 minimum, 2 light, 3 moderate, 4 high.
        RAP_O_SévÉlevée(enuLangues.français) = "élevée"
        RAP_O_SévÉlevée(enuLangues.anglais) = "High"
        RAP_O_Sévérité(enuLangues.français) = "Sévérité"
        RAP_O_Sévérité(enuLangues.anglais) = "Severity"
        RAP_O_SévLégère(enuLangues.français) = "légère"
        RAP_O_SévLégère(enuLangues.anglais) = "Light"
        RAP_O_SévMinimum(enuLangues.français) = "minimum"
        RAP_O_SévMinimum(enuLangues.anglais) = "Minimum"
        RAP_O_SévMoyenne(enuLangues.français) = "moyenne"
        RAP_O_SévMoyenne(enuLangues.anglais) = "Moderate"
        'Module modRapORavSupPom
        res_POMMIER(enuLangues.français) = "Pommier"
        res_POMMIER(enuLangues.anglais) = "Apple"
        res_POMMIER_CARPO(enuLangues.français) = "Carpocapse de la pomme"
        res_POMMIER_CARPO(enuLangues.anglais) = "Codling moth"
        res_POMMIER_CHARANPRUNE(enuLangues.français) = "Charançon de la prune"
        res_POMMIER_CHARANPRUNE(enuLangues.anglais) = "Plum curculio"
        res_POMMIER_HOPLOCAMPE(enuLangues.français) = "Hoplocampe des pommes"
        res_POMMIER_HOPLOCAMPE(enuLangues.anglais) = "European apple sawfly"
        res_POMMIER_MINEUSEMARB(enuLangues.français) = "Mineuse marbrée"
        res_POMMIER_MINEUSEMARB(enuLangues.anglais) = "Spotted tentiform leafminer"
        res_POMMIER_MOUCHE(enuLangues.français) = "Mouche de la pomme"
        res_POMMIER_MOUCHE(enuLangues.anglais) = "Apple maggot"
        res_POMMIER_NOCTUELLEFRUITVERT(enuLangues.français) = "Noctuelle du fruit vert"
        res_POMMIER_NOCTUELLEFRUITVERT(enuLangues.anglais) = "Speckled green fruitworm"
        res_POMMIER_PUNAISETER(enuLangues.français) = "Punaise terne"
        res_POMMIER_PUNAISETER(enuLangues.anglais) = "Tarnished plantbug"
        res_POMMIER_SÉSIECORNOUILLER(enuLangues.français) = "Sésie du cornouiller"
        res_POMMIER_SÉSIECORNOUILLER(enuLangues.anglais) = "Dogwood borer"
        res_POMMIER_TÉTRAROU(enuLangues.français) = "Tétranyque rouge"
        res_POMMIER_TÉTRAROU(enuLangues.anglais) = "European red mite"
        res_POMMIER_TORDBANDESOBL(enuLangues.français) = "Tordeuse à bandes obliques"
        res_POMMIER_TORDBANDESOBL(enuLangues.anglais) = "Obliquebanded leafroller"
        res_POMMIER_TORDBANDESROU(enuLangues.français) = "Tordeuse à bandes rouges"
        res_POMMIER_TORDBANDESROU(enuLangues.anglais) = "Redbanded leafroller"
        res_POMMIER_TORD(enuLangues.français) = "Tordeuse du pommier"
        res_POMMIER_TORD(enuLangues.anglais) = "Fruit-tree leafroller"
        res_POMMIER_TORD_ORIENT_PÊCHER_MICH(enuLangues.français) = "Tordeuse orientale du pêcher (Michigan)"
        res_POMMIER_TORD_ORIENT_PÊCHER_MICH(enuLangues.anglais) = "Oriental fruit moth (Michigan)"
        res_POMMIER_TAV_MILLS(enuLangues.français) = "Tavelure du pommier (Mills)"
        res_POMMIER_TAV_MILLS(enuLangues.anglais) = "Apple scab (Mills)"
        res_POMMIER_TAV_STARNAUD(enuLangues.français) = "Tavelure du pommier (St-Arnaud, Z=0)"
        res_POMMIER_TAV_STARNAUD(enuLangues.anglais) = "Apple scab (St-Arnaud, Z=0)"
        ' Each language uses its own acronym, AAC in French and AAFC in English. Keep them
        ' different.
        res_POMMIER_TAV_AAC_IRDA(enuLangues.français) = "Tavelure du pommier (AAC/IRDA)"
        res_POMMIER_TAV_AAC_IRDA(enuLangues.anglais) = "Apple scab (AAFC/IRDA)"
        res_POMMIER_PHÉN_MCINTOSH(enuLangues.français) = "Phénologie McIntosh"
        res_POMMIER_PHÉN_MCINTOSH(enuLangues.anglais) = "Phenology McIntosh"
        res_POMMIER_BRUNISSEMENT(enuLangues.français) = "Brunissement vasculaire"
        res_POMMIER_BRUNISSEMENT(enuLangues.anglais) = "Low temperature breakdown"
        'Mise à jour (cahierRose)
        RAP_M_Hum_1(enuLangues.français) = "Hum."
        RAP_M_Hum_1(enuLangues.anglais) = "Rel."
        RAP_M_Hum_2(enuLangues.français) = "rel."
        RAP_M_Hum_2(enuLangues.anglais) = "Hum."
        RAP_M_MouilFeuilIndice_1(enuLangues.français) = "Mouill."
        RAP_M_MouilFeuilIndice_1(enuLangues.anglais) = "Leaf"
        RAP_M_MouilFeuilIndice_2(enuLangues.français) = "feuill."
        RAP_M_MouilFeuilIndice_2(enuLangues.anglais) = "Wetness"
        RAP_M_MouilFeuilIndice_3(enuLangues.français) = "(indi.)"
        RAP_M_MouilFeuilIndice_3(enuLangues.anglais) = "(index)"
        RAP_M_MouilFeuilMinutes_1(enuLangues.français) = "Mouill."
        RAP_M_MouilFeuilMinutes_1(enuLangues.anglais) = "Leaf"
        RAP_M_MouilFeuilMinutes_2(enuLangues.français) = "feuill."
        RAP_M_MouilFeuilMinutes_2(enuLangues.anglais) = "Wetness"
        RAP_M_MouilFeuilMinutes_3(enuLangues.français) = "(min)"
        RAP_M_MouilFeuilMinutes_3(enuLangues.anglais) = "(min)"
        ' Like the other single unit strings, this is assigned in the middle of the array entries.
        ' It holds Nothing before InitTraductionTextesEtMessages runs.
        RAP_M_Pourcentage = "(%)"
        RAP_M_Vent_1(enuLangues.français) = "Vites."
        RAP_M_Vent_1(enuLangues.anglais) = "Wind"
        RAP_M_Vent_2(enuLangues.français) = "vent"
        RAP_M_Vent_2(enuLangues.anglais) = "Speed"
        RAP_M_Vent_3(enuLangues.français) = "(km/h)"
        RAP_M_Vent_3(enuLangues.anglais) = "(km/h)"
        RAP_O_AsquesVides_1(enuLangues.français) = "% asques"
        RAP_O_AsquesVides_1(enuLangues.anglais) = "% Empty"
        RAP_O_AsquesVides_2(enuLangues.français) = "vides"
        RAP_O_AsquesVides_2(enuLangues.anglais) = "Asci"
        ' The English wording here ("Beginning", "Rainfall") is longer than in the
        ' RAP_O_HreDébPluieAbrégé_* set. The two sets are separate variables and need separate
        ' edits.
        RAP_O_HreDébPluie_1(enuLangues.français) = "Heure"
        RAP_O_HreDébPluie_1(enuLangues.anglais) = "Hour"
        RAP_O_HreDébPluie_2(enuLangues.français) = "début"
        RAP_O_HreDébPluie_2(enuLangues.anglais) = "Beginning"
        RAP_O_HreDébPluie_3(enuLangues.français) = "pluie"
        RAP_O_HreDébPluie_3(enuLangues.anglais) = "Rainfall"
        RAP_O_HreDébPluie_4(enuLangues.français) = "(H.N.)"
        RAP_O_HreDébPluie_4(enuLangues.anglais) = "(S.T.)"
        PRODUCTION_RAPPORT_MÉTÉO(enuLangues.français) = "Production du rapport météo..." 'Mise à jour du 13 mars 2008 (plusieurs modif. à cette date). "Production du rapport météo en cours..."
        PRODUCTION_RAPPORT_MÉTÉO(enuLangues.anglais) = "Production du rapport météo..." 'Mise à jour du 13 mars 2008 (plusieurs modif. à cette date) "Production du rapport météo en cours..."
        RAPPORT_MÉTÉO_Msg2(enuLangues.français) = "Aucun élément sélectionné!" 'Message modifié le 20 mars 2008 avant on disait : Aucun élément sélectionné (prévisions, données météorologiques ou autres)! Ici, à cause que prévisions et rapport météo sont séparées j'ai enlevé les parties "prévisions" et "autres"
        RAPPORT_MÉTÉO_Msg2(enuLangues.anglais) = "Aucun élément sélectionné!" 'Message modifié le 20 mars 2008 avant on disait : Aucun élément sélectionné (prévisions, données météorologiques ou autres)! Ici, à cause que prévisions et rapport météo sont séparées j'ai enlevé les parties "prévisions" et "autres"
        ' Order is reversed between languages: French reads "No" then "jour", English reads "Day"
        ' then "No.".
        RAP_NoJour_1(enuLangues.français) = "No"
        RAP_NoJour_1(enuLangues.anglais) = "Day"
        RAP_NoJour_2(enuLangues.français) = "jour"
        RAP_NoJour_2(enuLangues.anglais) = "No."
        RAP_M_HOR_TITRE(enuLangues.français) = "Rapport météo horaire"
        RAP_M_HOR_TITRE(enuLangues.anglais) = "Hourly Weather Report"
        ' The hour token sits directly before "h". Passing "6" gives "à 6h" in French and "at 6h"
        ' in English.
        RAP_M_DateDébutCumul(enuLangues.français) = "Date de début du cumul des précipitations : |1 à |2h"
        RAP_M_DateDébutCumul(enuLangues.anglais) = "Date for Starting Precipitations Summation: |1 at |2h"
        ' This has the same reversal as the other split headings. French puts "Temp." first, while
        ' English puts it second, after "Max.".
        RAP_M_TempMax_1(enuLangues.français) = "Temp."
        RAP_M_TempMax_1(enuLangues.anglais) = "Max."
        RAP_M_TempMax_2(enuLangues.français) = "max."
        RAP_M_TempMax_2(enuLangues.anglais) = "Temp."
        RAP_M_TempMin_1(enuLangues.français) = "Temp."
        RAP_M_TempMin_1(enuLangues.anglais) = "Min."
        RAP_M_TempMin_2(enuLangues.français) = "min."
        RAP_M_TempMin_2(enuLangues.anglais) = "Temp."
        RAP_M_DegJr_1(enuLangues.français) = "Degrés"
        RAP_M_DegJr_1(enuLangues.anglais) = "Degree"
        RAP_M_DegJr_2(enuLangues.français) = "jours"
        RAP_M_DegJr_2(enuLangues.anglais) = "Days"
        RAP_M_Standard(enuLangues.français) = "Standard"
        RAP_M_Standard(enuLangues.anglais) = "Average"
        RAP_M_Opt(enuLangues.français) = "opt.="
        RAP_M_Opt(enuLangues.anglais) = "Opt.="
        RAP_M_PrécCum_1(enuLangues.français) = "Préc."
        RAP_M_PrécCum_1(enuLangues.anglais) = "Cum."
        RAP_M_PrécCum_2(enuLangues.français) = "cum."
        RAP_M_PrécCum_2(enuLangues.anglais) = "Ppt."
        ' Ends with "= " and a trailing space. Once |1 is filled, whatever the caller appends
        ' follows directly. For example, "|1" = "5" gives "... température de base 5 °C = " with
        ' the appended value after it.
        RAP_M_DegrésJoursCumulé(enuLangues.français) = "Degrés-jours cumulés (à partir du 1 mars), méthode standard simple, température de base |1 °C = "
        RAP_M_DegrésJoursCumulé(enuLangues.anglais) = "Degrés-jours cumulés (à partir du 1 mars), méthode standard simple, température de base |1 °C = "
    End Sub
End Module
