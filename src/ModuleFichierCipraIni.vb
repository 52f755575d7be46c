' Reads settings from an INI file and checks that the file identifies itself as expected. Each
' reader builds the same path, calls GetPrivateProfileString with a 26-character buffer, and keeps
' only the characters it reports writing. The Boolean preferences treat a missing key differently:
' NormalesMétéo is true only for "1", while the other two are true unless the value is "0".
' FichCipraIniVérifierVersion logs a localized message and returns False when the file is absent
' or its identification fails.
Option Strict On
Option Explicit On

Module ModuleFichierCipraIni
	
	Private Const mNOM_FICH_CIPRA_INI As String = "Cipra.ini"
	''' <summary>
	''' Compared as text with the Code value, so the file passes only on an exact match.
	''' </summary>
	Private Const mDERNIER_CODE As String = "13"
	
	Private Function FichCipraIniLireValeurApplication() As String
		
		Dim nbVal As Integer
		Dim strPathEtNomFichCipraIni As String
		Dim bufferRetour As String
		
		strPathEtNomFichCipraIni = PathEtNomFichierCipraIni()
		' The buffer caps how long a returned value can be; nbVal, the count written, lets Left
		' drop the unused space padding.
		bufferRetour = Space(26)
		nbVal = GetPrivateProfileString("Identification", "Application", "", bufferRetour, Len(bufferRetour), strPathEtNomFichCipraIni)
		FichCipraIniLireValeurApplication = Left(bufferRetour, nbVal)
		
	End Function
	
	Private Function FichCipraIniLireValeurCode() As String
		
		Dim nbVal As Integer
		Dim strPathEtNomFichCipraIni As String
		Dim bufferRetour As String
		
		strPathEtNomFichCipraIni = PathEtNomFichierCipraIni()
		bufferRetour = Space(26)
		nbVal = GetPrivateProfileString("Identification", "Code", "", bufferRetour, Len(bufferRetour), strPathEtNomFichCipraIni)
		FichCipraIniLireValeurCode = Left(bufferRetour, nbVal)
		
	End Function
	
	Public Function FichCipraIniLireValeurNormalesMétéo() As Boolean
		
		Dim nbVal As Integer
		Dim strPathEtNomFichCipraIni As String
		Dim bufferRetour As String
		Dim strTemp As String
		
		strPathEtNomFichCipraIni = PathEtNomFichierCipraIni()
		bufferRetour = Space(26)
		nbVal = GetPrivateProfileString("Préférences", "NormalesMétéo", "", bufferRetour, Len(bufferRetour), strPathEtNomFichCipraIni)
		strTemp = Left(bufferRetour, nbVal)
		' Only exactly "1" enables this preference; a missing key yields the empty default and so
		' False.
		If strTemp = "1" Then
			FichCipraIniLireValeurNormalesMétéo = True
		Else
			FichCipraIniLireValeurNormalesMétéo = False
		End If
	End Function
	
	Public Function FichCipraIniLireValeurPrécipÉlevéMAJMétéo() As Boolean
		
		Dim nbVal As Integer
		Dim strPathEtNomFichCipraIni As String
		Dim bufferRetour As String
		Dim strTemp As String
		
		strPathEtNomFichCipraIni = PathEtNomFichierCipraIni()
		bufferRetour = Space(26)
		nbVal = GetPrivateProfileString("Préférences", "PrécipÉlevéMAJMétéo", "", bufferRetour, Len(bufferRetour), strPathEtNomFichCipraIni)
		strTemp = Left(bufferRetour, nbVal)
		' Inverse default here: anything but "0", including a missing key or empty value, counts
		' as True.
		If strTemp = "0" Then
			FichCipraIniLireValeurPrécipÉlevéMAJMétéo = False
		Else
			FichCipraIniLireValeurPrécipÉlevéMAJMétéo = True
		End If
		
	End Function
	
	Public Function FichCipraIniLireValeurVariationMAJMétéo() As Boolean
		
		Dim nbVal As Integer
		Dim strPathEtNomFichCipraIni As String
		Dim bufferRetour As String
		Dim strTemp As String
		
		strPathEtNomFichCipraIni = PathEtNomFichierCipraIni()
		bufferRetour = Space(26)
		nbVal = GetPrivateProfileString("Préférences", "VariationMAJMétéo", "", bufferRetour, Len(bufferRetour), strPathEtNomFichCipraIni)
		strTemp = Left(bufferRetour, nbVal)
		' Same rule as the previous preference: absent or empty means True.
		If strTemp = "0" Then
			FichCipraIniLireValeurVariationMAJMétéo = False
		Else
			FichCipraIniLireValeurVariationMAJMétéo = True
		End If
		
	End Function
	
	Public Function FichCipraIniVérifierVersion() As Boolean
		Dim strPathEtNomFichCipraIni As String
		strPathEtNomFichCipraIni = PathEtNomFichierCipraIni()
		
		Dim strApplication As String
		Dim strCode As String
		Dim msgErreur As String
		
		'Vérifier que le fichier existe
		If Dir(strPathEtNomFichCipraIni, FileAttribute.Normal) = "" Then
			msgErreur = MSG_ERREUR(gintLangue)
			msgErreur = msgErreur & vbCrLf & strPathEtNomFichCipraIni
			msgErreur = msgErreur & vbCrLf & MSG_FICHIER_INEXISTANT(gintLangue)
			ÉcrireTexteDansFichierLog(msgErreur)
			ÉcrireSéparateurMsgDansFichierLog()
			FichCipraIniVérifierVersion = False
			Exit Function
		Else
			'Vérifier le contenu
			strApplication = FichCipraIniLireValeurApplication
			strCode = FichCipraIniLireValeurCode
			' Both values must match; for example, Application "CIPRA" with Code "12" fails and
			' logs the format message.
			If strApplication = "CIPRA" And strCode = mDERNIER_CODE Then
				FichCipraIniVérifierVersion = True
			Else
				msgErreur = MSG_ERREUR(gintLangue)
				msgErreur = msgErreur & vbCrLf & strPathEtNomFichCipraIni
				msgErreur = msgErreur & vbCrLf & MSG_FICHIER_FORMAT_NON_RECONNU(gintLangue)
				ÉcrireTexteDansFichierLog(msgErreur)
				ÉcrireSéparateurMsgDansFichierLog()
				FichCipraIniVérifierVersion = False
			End If
		End If
		
	End Function
	
	Private Function PathEtNomFichierCipraIni() As String
		
		' Path.Combine joins the global folder with the fixed name, so every reader and the
		' version check use the same file.
		PathEtNomFichierCipraIni = System.IO.Path.Combine(gstrDossierFichCipraIniEtCipraMdb, mNOM_FICH_CIPRA_INI)
		
	End Function
End Module
