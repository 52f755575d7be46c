' Reads and writes the application's settings in an INI file in the application data folder
' through the Win32 private-profile functions, one method per key or per numbered key family. Each
' reader and writer resolves the path afresh through PathEtNomFichierIni. Writers return False
' when WritePrivateProfileString returns zero. Readers fill a space-padded buffer and keep only
' the number of characters the API reports; check-box readers treat exactly "1" as checked.
' FichIniVérifierVersion ties them together: it reads the two Identification keys, seeds a full
' default file when both are empty, and reports an error for any other unexpected pair. The delete
' methods walk numbered keys from 1 upward using the matching reader.
Option Strict On
Option Explicit On

Imports System.IO

Module ModuleFichierIni


#Region "Déclarations"

    'Constantes communes à toutes les applications de l'équipe CIPRA
    Public Const gNOM_FICH_INI As String = "CipraPommierAutomatique.ini"

    ''' <summary>
    ''' Compared with the Code key in FichIniVérifierVersion and written there when seeding. A file
    ''' whose Application key matches but whose Code reads, say, "2" falls into the unknown-format
    ''' branch, and the check returns False.
    ''' </summary>
    Private Const mDERNIER_CODE As String = "1" 'Permet de vérifier que la bonne version du fichier .ini est lue

#End Region


    ''' <summary>
    ''' WritePrivateProfileString creates the file and the Identification section when they do not
    ''' exist yet, so this also works on a first run; any nonzero return counts as success.
    ''' </summary>
    Public Function FichIniÉcrireValeurApplication(ByVal valeur As String) As Boolean

        Dim pathEtNomFichIni As String
        Dim valRetAPI As Integer

        pathEtNomFichIni = PathEtNomFichierIni()

        valRetAPI = WritePrivateProfileString("Identification", "Application", valeur, pathEtNomFichIni)
        If valRetAPI = 0 Then
            Return False
        End If

        Return True

    End Function


    ''' <summary>
    ''' Stores a check-box state under key Autre&lt;n&gt; of section "Rapport synthèse" as "1" or
    ''' "0". For example, noAutre 2 with False writes Autre2=0, which FichIniLireValeurAutre reads
    ''' back as False.
    ''' </summary>
    Public Function FichIniÉcrireValeurAutre(ByVal noAutre As Integer, ByVal blnValeur As Boolean) As Boolean

        'Paramètres :
        'blnValeur : True = la case correspondante est cochée
        '            False = la case correspondante est décochée


        Dim pathEtNomFichIni, valeur As String
        Dim valRetAPI As Long

        If blnValeur Then
            valeur = "1"
        Else
            valeur = "0"
        End If

        pathEtNomFichIni = PathEtNomFichierIni()

        valRetAPI = WritePrivateProfileString("Rapport synthèse", "Autre" & CStr(noAutre), valeur, pathEtNomFichIni)
        If valRetAPI = 0 Then
            Return False
        End If

        Return True

    End Function


    Public Function FichIniÉcrireValeurCode(ByVal valeur As String) As Boolean

        Dim pathEtNomFichIni As String
        Dim valRetAPI As Integer

        pathEtNomFichIni = PathEtNomFichierIni()

        valRetAPI = WritePrivateProfileString("Identification", "Code", valeur, pathEtNomFichIni)
        If valRetAPI = 0 Then
            Return False
        End If

        Return True

    End Function


    Public Function FichIniÉcrireValeurDonnéeMétéo(ByVal noDonnéeMétéo As Integer, ByVal blnValeur As Boolean) As Boolean

        'Paramètres :
        'blnValeur : True = la case correspondante est cochée
        '            False = la case correspondante est décochée


        Dim pathEtNomFichIni, valeur As String
        Dim valRetAPI As Long

        If blnValeur Then
            valeur = "1"
        Else
            valeur = "0"
        End If

        pathEtNomFichIni = PathEtNomFichierIni()

        ' The key name is built from the number with CStr, so noDonnéeMétéo 8 gives DonnéeMétéo8.
        ' The reader builds the same name, so both sides must use the same numbering.
        valRetAPI = WritePrivateProfileString("Rapport météo", "DonnéeMétéo" & CStr(noDonnéeMétéo), valeur, pathEtNomFichIni)
        If valRetAPI = 0 Then
            Return False
        End If

        Return True

    End Function


    Public Function FichIniÉcrireValeurDossierCipraIniEtCipraMdb(ByVal valeur As String) As Boolean

        Dim pathEtNomFichIni As String
        Dim valRetAPI As Integer

        pathEtNomFichIni = PathEtNomFichierIni()

        valRetAPI = WritePrivateProfileString("Dossiers", "DossierCipraIniEtCipraMdb", valeur, pathEtNomFichIni)
        If valRetAPI = 0 Then
            Return False
        End If

        Return True

    End Function


    Public Function FichIniÉcrireValeurDossierEtNomFichierRapportMétéo(ByVal valeur As String) As Boolean

        Dim pathEtNomFichIni As String
        Dim valRetAPI As Integer

        pathEtNomFichIni = PathEtNomFichierIni()

        ' Both report sections use the same key name DossierEtNomFichier; only the section name
        ' keeps the météo report path apart from the synthèse one.
        valRetAPI = WritePrivateProfileString("Rapport météo", "DossierEtNomFichier", valeur, pathEtNomFichIni)
        If valRetAPI = 0 Then
            Return False
        End If

        Return True

    End Function


    Public Function FichIniÉcrireValeurDossierEtNomFichierRapportSynthèse(ByVal valeur As String) As Boolean

        Dim pathEtNomFichIni As String
        Dim valRetAPI As Integer

        pathEtNomFichIni = PathEtNomFichierIni()

        valRetAPI = WritePrivateProfileString("Rapport synthèse", "DossierEtNomFichier", valeur, pathEtNomFichIni)
        If valRetAPI = 0 Then
            Return False
        End If

        Return True

    End Function


    Public Function FichIniÉcrireValeurDossierFichNormales(ByVal valeur As String) As Boolean

        Dim pathEtNomFichIni As String
        Dim valRetAPI As Integer

        pathEtNomFichIni = PathEtNomFichierIni()

        valRetAPI = WritePrivateProfileString("Dossiers", "DossierFichNormales", valeur, pathEtNomFichIni)
        If valRetAPI = 0 Then
            Return False
        End If

        Return True

    End Function


    Public Function FichIniÉcrireValeurDossierPrincipalAnnées(ByVal valeur As String) As Boolean

        Dim pathEtNomFichIni As String
        Dim valRetAPI As Integer

        pathEtNomFichIni = PathEtNomFichierIni()

        valRetAPI = WritePrivateProfileString("Dossiers", "DossierPrincipalAnnées", valeur, pathEtNomFichIni)
        If valRetAPI = 0 Then
            Return False
        End If

        Return True

    End Function


    Public Function FichIniÉcrireValeurGroupeStationsMétéo(ByVal noGroupe As Integer, ByVal valeur As String) As Boolean

        Dim pathEtNomFichIni As String
        Dim valRetAPI As Long

        pathEtNomFichIni = PathEtNomFichierIni()

        ' Passing an empty valeur writes the key with no value rather than removing it, which is
        ' how FichIniVérifierVersion seeds GroupeStationsMétéo1. Only vbNullString deletes a key,
        ' as in the delete loop.
        valRetAPI = WritePrivateProfileString("Groupes stations météo", "GroupeStationsMétéo" & CStr(noGroupe), valeur, pathEtNomFichIni)
        If valRetAPI = 0 Then
            Return False
        End If

        Return True

    End Function


    Public Function FichIniÉcrireValeurInsecte(ByVal noInsecte As Integer, ByVal blnValeur As Boolean) As Boolean

        'Paramètres :
        'blnValeur : True = la case correspondante est cochée
        '            False = la case correspondante est décochée


        Dim pathEtNomFichIni, valeur As String
        Dim valRetAPI As Long

        If blnValeur Then
            valeur = "1"
        Else
            valeur = "0"
        End If

        pathEtNomFichIni = PathEtNomFichierIni()

        ' Insect flags share the "Rapport synthèse" section with the Maladie and Autre flags; only
        ' the key prefix keeps them apart.
        valRetAPI = WritePrivateProfileString("Rapport synthèse", "Insecte" & CStr(noInsecte), valeur, pathEtNomFichIni)
        If valRetAPI = 0 Then
            Return False
        End If

        Return True

    End Function


    Public Function FichIniÉcrireValeurMaladie(ByVal noMaladie As Integer, ByVal blnValeur As Boolean) As Boolean

        'Paramètres :
        'blnValeur : True = la case correspondante est cochée
        '            False = la case correspondante est décochée


        Dim pathEtNomFichIni, valeur As String
        Dim valRetAPI As Long

        If blnValeur Then
            valeur = "1"
        Else
            valeur = "0"
        End If

        pathEtNomFichIni = PathEtNomFichierIni()

        valRetAPI = WritePrivateProfileString("Rapport synthèse", "Maladie" & CStr(noMaladie), valeur, pathEtNomFichIni)
        If valRetAPI = 0 Then
            Return False
        End If

        Return True

    End Function


    Public Function FichIniÉcrireValeurStationMétéo(ByVal noStation As Integer, ByVal valeur As String) As Boolean

        Dim pathEtNomFichIni As String
        Dim valRetAPI As Long

        pathEtNomFichIni = PathEtNomFichierIni()

        ' Same pattern as the group writer, in section "Stations météo".
        ' FichIniSupprimerToutesLesValeursStationMétéo removes these keys by walking the same
        ' names from 1.
        valRetAPI = WritePrivateProfileString("Stations météo", "StationMétéo" & CStr(noStation), valeur, pathEtNomFichIni)
        If valRetAPI = 0 Then
            Return False
        End If

        Return True

    End Function


    Public Function FichIniLireValeurApplication() As String

        Dim pathEtNomFichIni, valeur As String
        Dim nbCarLus As Integer

        pathEtNomFichIni = PathEtNomFichierIni()

        ' With a 26-character buffer, the API copies at most 25 characters plus a terminating null
        ' and returns the count copied, so Left$ drops the null and the leftover spaces. A longer
        ' stored value comes back cut to 25 characters. A missing key yields the default "" and a
        ' count of 0, hence an empty result.
        valeur = New String(" "c, 26)

        nbCarLus = GetPrivateProfileString("Identification", "Application", "", valeur, Len(valeur), pathEtNomFichIni)
        Return Left$(valeur, nbCarLus)

    End Function


    Public Function FichIniLireValeurAutre(ByVal noAutre As Integer) As Boolean

        Dim pathEtNomFichIni, valeur As String
        Dim nbCarLus As Integer

        pathEtNomFichIni = PathEtNomFichierIni()

        'Comme il ne devrait y avoir que True ou false dans le fichier .ini on limite à 26 caractères
        valeur = New String(" "c, 26)

        ' The default "" makes a missing key read as False.
        nbCarLus = GetPrivateProfileString("Rapport synthèse", "Autre" & CStr(noAutre), "", valeur, Len(valeur), pathEtNomFichIni)
        valeur = Left$(valeur, nbCarLus)

        ' Only the exact text "1" counts as checked; "0", an empty value or any other text such as
        ' "True" returns False.
        If valeur = "1" Then
            Return True
        Else
            Return False
        End If

    End Function


    Public Function FichIniLireValeurCode() As String

        Dim pathEtNomFichIni, valeur As String
        Dim nbCarLus As Integer

        pathEtNomFichIni = PathEtNomFichierIni()

        valeur = New String(" "c, 26)

        ' Read by FichIniVérifierVersion together with the Application key; a missing file or key
        ' gives "", which that method treats as a new file.
        nbCarLus = GetPrivateProfileString("Identification", "Code", "", valeur, Len(valeur), pathEtNomFichIni)
        Return Left$(valeur, nbCarLus)

    End Function


    Public Function FichIniLireValeurDonnéeMétéo(ByVal noDonnéeMétéo As Integer) As Boolean

        Dim pathEtNomFichIni, valeur As String
        Dim nbCarLus As Integer

        pathEtNomFichIni = PathEtNomFichierIni()

        'Comme il ne devrait y avoir que True ou false dans le fichier .ini on limite à 26 caractères
        valeur = New String(" "c, 26)

        nbCarLus = GetPrivateProfileString("Rapport météo", "DonnéeMétéo" & CStr(noDonnéeMétéo), "", valeur, Len(valeur), pathEtNomFichIni)
        valeur = Left$(valeur, nbCarLus)

        If valeur = "1" Then
            Return True
        Else
            Return False
        End If

    End Function


    Public Function FichIniLireValeurDossierCipraIniEtCipraMdb() As String

        Dim pathEtNomFichIni, valeur As String
        Dim nbCarLus As Integer

        pathEtNomFichIni = PathEtNomFichierIni()

        ' With 257 characters the API can return up to 256. A longer path is cut to 256 characters
        ' without any error, because the count returned is then the buffer size minus one.
        valeur = New String(" "c, 257) '257 car un nom de dossier Windows peut comporter au maximum 256 caractères

        nbCarLus = GetPrivateProfileString("Dossiers", "DossierCipraIniEtCipraMdb", "", valeur, Len(valeur), pathEtNomFichIni)
        Return Left$(valeur, nbCarLus)

    End Function


    Public Function FichIniLireValeurDossierEtNomFichierRapportMétéo() As String

        Dim pathEtNomFichIni, valeur As String
        Dim nbCarLus As Integer

        pathEtNomFichIni = PathEtNomFichierIni()

        valeur = New String(" "c, 257) '257 car un nom de dossier Windows peut comporter au maximum 256 caractères

        nbCarLus = GetPrivateProfileString("Rapport météo", "DossierEtNomFichier", "", valeur, Len(valeur), pathEtNomFichIni)
        Return Left$(valeur, nbCarLus)

    End Function


    Public Function FichIniLireValeurDossierEtNomFichierRapportSynthèse() As String

        Dim pathEtNomFichIni, valeur As String
        Dim nbCarLus As Integer

        pathEtNomFichIni = PathEtNomFichierIni()

        valeur = New String(" "c, 257) '257 car un nom de dossier Windows peut comporter au maximum 256 caractères

        nbCarLus = GetPrivateProfileString("Rapport synthèse", "DossierEtNomFichier", "", valeur, Len(valeur), pathEtNomFichIni)
        Return Left$(valeur, nbCarLus)

    End Function


    Public Function FichIniLireValeurDossierFichNormales() As String

        Dim pathEtNomFichIni, valeur As String
        Dim nbCarLus As Integer

        pathEtNomFichIni = PathEtNomFichierIni()

        valeur = New String(" "c, 257) '257 car un nom de dossier Windows peut comporter au maximum 256 caractères

        nbCarLus = GetPrivateProfileString("Dossiers", "DossierFichNormales", "", valeur, Len(valeur), pathEtNomFichIni)
        Return Left$(valeur, nbCarLus)

    End Function


    Public Function FichIniLireValeurDossierPrincipalAnnées() As String

        Dim pathEtNomFichIni, valeur As String
        Dim nbCarLus As Integer

        pathEtNomFichIni = PathEtNomFichierIni()

        valeur = New String(" "c, 257) '257 car un nom de dossier Windows peut comporter au maximum 256 caractères

        nbCarLus = GetPrivateProfileString("Dossiers", "DossierPrincipalAnnées", "", valeur, Len(valeur), pathEtNomFichIni)
        Return Left$(valeur, nbCarLus)

    End Function


    Public Function FichIniLireValeurGroupeStationsMétéo(ByVal noGroupe As Integer) As String

        Dim pathEtNomFichIni, valeur As String
        Dim nbCarLus As Integer

        pathEtNomFichIni = PathEtNomFichierIni()

        ' Same 257-character limit as the folder readers. An empty result means the key is missing
        ' or has no value, which the delete loop uses as its stop signal.
        valeur = New String(" "c, 257)

        nbCarLus = GetPrivateProfileString("Groupes stations météo", "GroupeStationsMétéo" & CStr(noGroupe), "", valeur, Len(valeur), pathEtNomFichIni)
        Return Left$(valeur, nbCarLus)

    End Function


    Public Function FichIniLireValeurInsecte(ByVal noInsecte As Integer) As Boolean

        Dim pathEtNomFichIni, valeur As String
        Dim nbCarLus As Integer

        pathEtNomFichIni = PathEtNomFichierIni()

        'Comme il ne devrait y avoir que True ou false dans le fichier .ini on limite à 26 caractères
        valeur = New String(" "c, 26)

        nbCarLus = GetPrivateProfileString("Rapport synthèse", "Insecte" & CStr(noInsecte), "", valeur, Len(valeur), pathEtNomFichIni)
        valeur = Left$(valeur, nbCarLus)

        If valeur = "1" Then
            Return True
        Else
            Return False
        End If

    End Function


    Public Function FichIniLireValeurMaladie(ByVal noMaladie As Integer) As Boolean

        Dim pathEtNomFichIni, valeur As String
        Dim nbCarLus As Integer

        pathEtNomFichIni = PathEtNomFichierIni()

        'Comme il ne devrait y avoir que True ou false dans le fichier .ini on limite à 26 caractères
        valeur = New String(" "c, 26)

        nbCarLus = GetPrivateProfileString("Rapport synthèse", "Maladie" & CStr(noMaladie), "", valeur, Len(valeur), pathEtNomFichIni)
        valeur = Left$(valeur, nbCarLus)

        If valeur = "1" Then
            Return True
        Else
            Return False
        End If

    End Function


    Public Function FichIniLireValeurStationMétéo(ByVal noStation As Integer) As String

        Dim pathEtNomFichIni, valeur As String
        Dim nbCarLus As Integer

        pathEtNomFichIni = PathEtNomFichierIni()

        valeur = New String(" "c, 257)

        nbCarLus = GetPrivateProfileString("Stations météo", "StationMétéo" & CStr(noStation), "", valeur, Len(valeur), pathEtNomFichIni)
        Return Left$(valeur, nbCarLus)

    End Function


    Public Function FichIniSupprimerToutesLesValeursGroupeStationsMétéo() As Boolean

        'Supprime toutes les valeurs qui commencent par la chaîne "GroupeStationsMétéo" de la section
        '"[Groupes stations météo]" du fichier d'initialisation du CIPRA-PC.

        Dim pathEtNomFichIni As String
        Dim valeur As String
        Dim noGroupe As Integer
        Dim valRetAPI As Long

        pathEtNomFichIni = PathEtNomFichierIni()

        ' Numbering must run without gaps from 1. The loop stops at the first key that reads
        ' empty, so with keys 1, 2, 3 and 5 it deletes 1 to 3 and leaves 5. A key stored with an
        ' empty value, as seeded by FichIniVérifierVersion, also stops it without being deleted.
        noGroupe = 1
        Do
            valeur = FichIniLireValeurGroupeStationsMétéo(noGroupe)
            If valeur = "" Then Exit Do
            ' Passing vbNullString as the value makes WritePrivateProfileString delete the key
            ' instead of writing it. A zero return stops the loop and returns False, with the
            ' earlier keys already gone.
            valRetAPI = WritePrivateProfileString("Groupes stations météo", "GroupeStationsMétéo" & CStr(noGroupe), vbNullString, pathEtNomFichIni)
            If valRetAPI = 0 Then
                'Erreur de suppression de la valeur
                Return False
            End If
            noGroupe = noGroupe + 1
        Loop

        Return True

    End Function


    Public Function FichIniSupprimerToutesLesValeursStationMétéo() As Boolean

        'Supprime toutes les valeurs qui commencent par la chaîne "StationMétéo" de la section
        '"[Stations météo]" du fichier d'initialisation du CIPRA-PC.

        Dim pathEtNomFichIni As String
        Dim valeur As String
        Dim noStation As Integer
        Dim valRetAPI As Long

        pathEtNomFichIni = PathEtNomFichierIni()

        noStation = 1
        Do
            valeur = FichIniLireValeurStationMétéo(noStation)
            ' Stops at the first station number that reads empty, with the same gap behaviour as
            ' the group loop.
            If valeur = "" Then Exit Do
            valRetAPI = WritePrivateProfileString("Stations météo", "StationMétéo" & CStr(noStation), vbNullString, pathEtNomFichIni)
            If valRetAPI = 0 Then
                'Erreur de suppression de la valeur
                Return False
            End If
            noStation = noStation + 1
        Loop

        Return True

    End Function


    Public Function FichIniVérifierVersion() As Boolean

        'Vérifie si le ficher CipraPommierAutomatique.ini est à la dernière version, sinon produit un message d'erreur.

        Dim valeurApplicationLue, valeurCodeLu As String
        Dim valeurOui, blnValeur As Boolean
        Dim valeurInt As Integer
        Dim msg, pathEtNomFichIni As String

        valeurApplicationLue = FichIniLireValeurApplication()
        valeurCodeLu = FichIniLireValeurCode()

        ' There are three cases. Application matching and Code equal to mDERNIER_CODE means the
        ' file is current. Both keys empty (no file or a new one) means defaults are written. Any
        ' other pair, such as the right Application with Code "2" or a Code without an
        ' Application, is rejected as an unknown format.
        If valeurApplicationLue = "CipraPommierAutomatique" And valeurCodeLu = mDERNIER_CODE Then
            'C'est la dernière version du fichier de paramètres
            'On ne fait rien (on ne fait pas de return True dans cette IF pour retourner par le return True final de la fonction)
        ElseIf valeurApplicationLue = "" And valeurCodeLu = "" Then
            'Les 2 clefs renvoient "" : c'est un fichier initial => création d'un fichier contenant les valeurs par défaut
            valeurOui = FichIniÉcrireValeurApplication("CipraPommierAutomatique")
            ' Each write runs only if every earlier one succeeded. The first failure leaves
            ' valeurOui False, skips the remaining writes and reaches the error report below,
            ' leaving a partly written file.
            If valeurOui Then valeurOui = FichIniÉcrireValeurCode(mDERNIER_CODE)
            If valeurOui Then valeurOui = FichIniÉcrireValeurDossierCipraIniEtCipraMdb("")
            If valeurOui Then valeurOui = FichIniÉcrireValeurDossierPrincipalAnnées("")
            If valeurOui Then
                valeurInt = 1
                ' Seeds GroupeStationsMétéo1 with an empty value; read back, it gives "" just as a
                ' missing key does.
                valeurOui = FichIniÉcrireValeurGroupeStationsMétéo(valeurInt, "")
            End If
            If valeurOui Then
                valeurInt = 1
                valeurOui = FichIniÉcrireValeurStationMétéo(valeurInt, "")
            End If
            If valeurOui Then
                blnValeur = True
                ' The defaults check insect boxes 1 to 13. On a failed write, Exit For keeps
                ' valeurOui False, so the following blocks are skipped.
                For valeurInt = 1 To 13
                    valeurOui = FichIniÉcrireValeurInsecte(valeurInt, blnValeur)
                    If valeurOui = False Then Exit For
                Next valeurInt
            End If
            If valeurOui Then
                blnValeur = True
                ' Disease boxes 1 to 3 are checked by default, stopping at the first failed write.
                For valeurInt = 1 To 3
                    valeurOui = FichIniÉcrireValeurMaladie(valeurInt, blnValeur)
                    If valeurOui = False Then Exit For
                Next valeurInt
            End If
            If valeurOui Then
                blnValeur = True
                For valeurInt = 1 To 2
                    valeurOui = FichIniÉcrireValeurAutre(valeurInt, blnValeur)
                    If valeurOui = False Then Exit For
                Next valeurInt
            End If
            If valeurOui Then valeurOui = FichIniÉcrireValeurDossierEtNomFichierRapportSynthèse("")
            If valeurOui Then
                blnValeur = True
                ' Weather-data boxes 1 to 8 in section "Rapport météo" are checked by default.
                For valeurInt = 1 To 8
                    valeurOui = FichIniÉcrireValeurDonnéeMétéo(valeurInt, blnValeur)
                    If valeurOui = False Then Exit For
                Next valeurInt
            End If
            If valeurOui Then valeurOui = FichIniÉcrireValeurDossierEtNomFichierRapportMétéo("")
            ' Success returns here, so the error report below runs only after a failed write.
            If valeurOui Then
                Return True
            End If

            'Erreur d'écriture dans le fichier
            pathEtNomFichIni = PathEtNomFichierIni()
            ' The message text is chosen by gintLangue and names the INI path so the user can
            ' locate the file.
            msg = MSG_ERREUR(gintLangue)
            msg = msg & vbCrLf & pathEtNomFichIni
            msg = msg & vbCrLf & MSG_ERREUR_FONCTION_API_WRITEPRIVATEPROFILESTRING(gintLangue)
            ' When gblnModeAutomatique is set, the message goes to the log file through
            ' ModuleFichierLog, followed by an empty separator line; otherwise a critical message
            ' box is shown.
            If gblnModeAutomatique Then
                ÉcrireTexteDansFichierLog(msg)
                ÉcrireSéparateurMsgDansFichierLog()
            Else
                MsgBox(msg, MsgBoxStyle.Critical, "CIPRA-Pommier Automatique")
            End If
            Return False
        Else
            'La structure du fichier lu est inconnue plantage
            pathEtNomFichIni = PathEtNomFichierIni()
            ' Unknown content is left untouched: nothing is overwritten and the method returns
            ' False.
            msg = MSG_ERREUR(gintLangue)
            msg = msg & vbCrLf & pathEtNomFichIni
            msg = msg & vbCrLf & MSG_FICHIER_FORMAT_NON_RECONNU(gintLangue)
            If gblnModeAutomatique Then
                ÉcrireTexteDansFichierLog(msg)
                ÉcrireSéparateurMsgDansFichierLog()
            Else
                MsgBox(msg, MsgBoxStyle.Critical, "CIPRA-Pommier Automatique")
            End If
            Return False
        End If

        ' Reached only from the first branch, where the file already holds the expected
        ' identification.
        Return True

    End Function


    Public Function PathEtNomFichierIni() As String

        Dim pathEtNomFichIni As String
        ' The path is rebuilt on every call from CheminPourLesDonnéesDeLApplication and
        ' gNOM_FICH_INI, so no path is kept in this module.
        pathEtNomFichIni = CheminPourLesDonnéesDeLApplication()
        pathEtNomFichIni = Path.Combine(pathEtNomFichIni, gNOM_FICH_INI)
        Return pathEtNomFichIni

    End Function


End Module
