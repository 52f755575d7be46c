Module modFichierCipraIni
    Private Const mNOM_FICH_CIPRA_INI As String = "Cipra.ini"
    ''' <summary>
    ''' Compared as text with the Code key of section Identification. Any other value rejects the
    ''' file.
    ''' </summary>
    Private Const mDERNIER_CODE As String = "11"

    ''' <summary>
    ''' Writes to the log in every mode and never shows a message box. True only when Cipra.ini
    ''' exists, Application reads CIPRA and Code equals mDERNIER_CODE.
    ''' </summary>
    Public Function FichCipraIniVérifierVersion() As Boolean
        Dim strPathEtNomFichCipraIni As String
        Dim strAppli As String
        Dim strCode As String
        Dim strMsg As String

        ' Construire le nom complet du fichier Cipra.ini
        strPathEtNomFichCipraIni = PathEtNomFichierCipraIni()

        ' Vérifier si le fichier existe
        If Dir(strPathEtNomFichCipraIni, vbNormal) = "" Then
            strMsg = MSG_ERREUR(gintLangue)
            strMsg = strMsg & vbNewLine & strPathEtNomFichCipraIni
            strMsg = strMsg & vbNewLine & MSG_FICHIER_NON_TROUVÉ(gintLangue)
            Call ÉcrireTexteDansFichierLog(strMsg)
            Call ÉcrireSéparateurMsgDansFichierLog()
            FichCipraIniVérifierVersion = False
            Exit Function
        Else
            ' Vérifier si le fichier peut contenir les données recherchées
            strAppli = FichCipraIniLireValeurApplication()
            strCode = FichCipraIniLireValeurCode()
            If (strAppli = "CIPRA") And (strCode = mDERNIER_CODE) Then
                FichCipraIniVérifierVersion = True
                Exit Function
            Else
                strMsg = MSG_ERREUR(gintLangue)
                strMsg = strMsg & vbNewLine & strPathEtNomFichCipraIni
                strMsg = strMsg & vbNewLine & MSG_FORMAT_FICHIER_NON_RECONNU(gintLangue)
                Call ÉcrireTexteDansFichierLog(strMsg)
                Call ÉcrireSéparateurMsgDansFichierLog()
                FichCipraIniVérifierVersion = False
                Exit Function
            End If
        End If
    End Function


    ''' <summary>
    ''' A missing key or missing file gives an empty string, so this preference defaults to False.
    ''' Only an exact "1" turns it on.
    ''' </summary>
    Public Function FichCipraIniLireValeurNormalesMétéo() As Boolean
        Dim strPathEtNomFichCipraIni As String
        Dim strChaîne As String
        Dim strValeur256 As String
        Dim lValCarLu As Integer

        ' Construire le nom complet du fichier Cipra.ini
        strPathEtNomFichCipraIni = PathEtNomFichierCipraIni()
        ' Et en 26 espaces, ça sera plein à craquer
        strValeur256 = Space(26)
        ' Lire la valeur "NormalesMétéo" dans la section "Préférences" de ce fichier
        lValCarLu = GetPrivateProfileString("Préférences", "NormalesMétéo", "", strValeur256, Len(strValeur256), strPathEtNomFichCipraIni)
        ' Ne garder que ce qui a été lu
        strChaîne = Microsoft.VisualBasic.Left$(strValeur256, lValCarLu)
        ' Exact text comparison, so " 1" or "01" count as off.
        If strChaîne = "1" Then
            FichCipraIniLireValeurNormalesMétéo = True
        Else
            FichCipraIniLireValeurNormalesMétéo = False
        End If
    End Function


    ''' <summary>
    ''' Defaults to True. Only an exact "0" turns it off, so a missing key, missing file or any
    ''' other value leaves it on.
    ''' </summary>
    Public Function FichCipraIniLireValeurPrécipÉlevéMAJMétéo() As Boolean
        Dim strPathEtNomFichCipraIni As String
        Dim strChaîne As String
        Dim strValeur256 As String
        Dim lValCarLu As Integer

        ' Construire le nom complet du fichier Cipra.ini
        strPathEtNomFichCipraIni = PathEtNomFichierCipraIni()
        ' Et en 26 espaces, ça sera plein à craquer
        strValeur256 = Space(26)
        ' Lire la valeur "PrécipÉlevéMAJMétéo" dans la section "Préférences" de ce fichier
        lValCarLu = GetPrivateProfileString("Préférences", "PrécipÉlevéMAJMétéo", "", strValeur256, Len(strValeur256), strPathEtNomFichCipraIni)
        ' Ne garder que ce qui a été lu
        strChaîne = Microsoft.VisualBasic.Left$(strValeur256, lValCarLu)
        If strChaîne = "0" Then
            FichCipraIniLireValeurPrécipÉlevéMAJMétéo = False
        Else
            FichCipraIniLireValeurPrécipÉlevéMAJMétéo = True
        End If
    End Function


    ''' <summary>
    ''' Same rule as the preceding setting: only an exact "0" gives False.
    ''' </summary>
    Public Function FichCipraIniLireValeurVariationMAJMétéo() As Boolean
        Dim strPathEtNomFichCipraIni As String
        Dim strChaîne As String
        Dim strValeur256 As String
        Dim lValCarLu As Integer

        ' Construire le nom complet du fichier Cipra.ini
        strPathEtNomFichCipraIni = PathEtNomFichierCipraIni()
        ' Et en 26 espaces, ça sera plein à craquer
        strValeur256 = Space(26)
        ' Lire la valeur "VariationMAJMétéo" dans la section "Préférences" de ce fichier
        lValCarLu = GetPrivateProfileString("Préférences", "VariationMAJMétéo", "", strValeur256, Len(strValeur256), strPathEtNomFichCipraIni)
        ' Ne garder que ce qui a été lu
        strChaîne = Microsoft.VisualBasic.Left$(strValeur256, lValCarLu)
        If strChaîne = "0" Then
            FichCipraIniLireValeurVariationMAJMétéo = False
        Else
            FichCipraIniLireValeurVariationMAJMétéo = True
        End If
    End Function


    ''' <summary>
    ''' The 26-space buffer makes GetPrivateProfileString copy at most 25 characters and return the
    ''' count copied, so longer values are cut short. A missing key returns 0 and therefore an empty
    ''' string.
    ''' </summary>
    Private Function FichCipraIniLireValeurApplication() As String
        Dim strPathEtNomFichCipraIni As String
        Dim strValeur256 As String
        Dim lValCarLu As Integer

        ' Construire le nom complet du fichier Cipra.ini
        strPathEtNomFichCipraIni = PathEtNomFichierCipraIni()
        ' Et en 26 espaces, ça sera plein à craquer
        strValeur256 = Space(26)
        ' Lire la valeur "Application" dans la section "Identification" de ce fichier
        lValCarLu = GetPrivateProfileString("Identification", "Application", "", strValeur256, Len(strValeur256), strPathEtNomFichCipraIni)
        ' Ne garder que ce qui a été lu
        FichCipraIniLireValeurApplication = Microsoft.VisualBasic.Left$(strValeur256, lValCarLu)

    End Function

    ''' <summary>
    ''' Returned as text, never parsed as a number, so the caller compares strings.
    ''' </summary>
    Private Function FichCipraIniLireValeurCode() As String
        Dim strPathEtNomFichCipraIni As String
        Dim strValeur256 As String
        Dim lValCarLu As Integer

        ' Construire le nom complet du fichier Cipra.ini
        strPathEtNomFichCipraIni = PathEtNomFichierCipraIni()
        ' Et en 26 espaces, ça sera plein à craquer
        strValeur256 = Space(26)
        ' Lire la valeur "Code" dans la section "Identification" de ce fichier
        lValCarLu = GetPrivateProfileString("Identification", "Code", "", strValeur256, Len(strValeur256), strPathEtNomFichCipraIni)
        ' Ne garder que ce qui a été lu
        FichCipraIniLireValeurCode = Microsoft.VisualBasic.Left$(strValeur256, lValCarLu)

    End Function

    ''' <summary>
    ''' Cipra.ini and Cipra.mdb share the folder held in gstrDossierFichCipraIniEtCipraMdb.
    ''' </summary>
    Private Function PathEtNomFichierCipraIni() As String
        ' Construire le nom complet du fichier Cipra.ini
        PathEtNomFichierCipraIni = System.IO.Path.Combine(gstrDossierFichCipraIniEtCipraMdb, mNOM_FICH_CIPRA_INI)
    End Function

End Module
