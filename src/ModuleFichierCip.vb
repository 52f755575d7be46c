Option Strict On
Option Explicit On

''' <summary>
''' Opens the yearly weather files and checks them before use. Each check that fails is logged in
''' the user's language and makes the open fail.
''' </summary>
Module ModuleFichierCip
	
	''' <summary>
	''' A file is accepted only if its header's versionFichier equals this value. Raising it rejects
	''' every file written with an older number.
	''' </summary>
	Public Const gVERSION_FICHIER_CIP As Integer = 7
	
	Public Sub FermerFichierCip(ByVal noFich As Integer)
		FileClose(noFich)
	End Sub
	
	''' <summary>
	''' On True, noFich is left open and the caller must close it with FermerFichierCip. On any
	''' False, no file is left open by this function.
	''' </summary>
	Public Function OuvrirFichierCipEnLecture(ByVal nomStation As String, ByVal pathEtNomFich As String, ByVal année As Integer, ByRef noFich As Integer) As Boolean
		
		Dim oEntêteCip As enrEntêteFichMétéoCipra
		Dim oEntêteCipTemp As enrEntêteFichMétéoCipra
		Dim oFichMétéoCipra As enrFichMétéoCipra
		Dim strMessage As String
		If Dir(pathEtNomFich, FileAttribute.Normal) = "" Then
			strMessage = pathEtNomFich & " " & ResolveResString(NOM_STATION_PARENTHÈSES_Msg1(gintLangue), "|1", nomStation)
			strMessage = strMessage & vbCrLf & MSG_FICHIER_INEXISTANT(gintLangue)
			ÉcrireTexteDansFichierLog(strMessage)
			ÉcrireSéparateurMsgDansFichierLog()
			OuvrirFichierCipEnLecture = False
			Exit Function
		End If
		
		' Reading rejects an empty file, whereas the read-write open treats one as a new file.
		If FileLen(pathEtNomFich) = 0 Then
			strMessage = pathEtNomFich & " " & ResolveResString(NOM_STATION_PARENTHÈSES_Msg1(gintLangue), "|1", nomStation)
			strMessage = strMessage & vbCrLf & MSG_FICHIER_VIDE(gintLangue)
			ÉcrireTexteDansFichierLog(strMessage)
			ÉcrireSéparateurMsgDansFichierLog()
			OuvrirFichierCipEnLecture = False
			Exit Function
		End If
		
		'----------------------------------
		' Ouvrir le fichier
		'----------------------------------
		
		noFich = FreeFile
		
		' Only FileOpen is covered by the handler. Errors after On Error GoTo 0 go up to the
		' caller.
		On Error GoTo Err_ouvrirFichierCip
		' The record length is the size of the whole weather record, so record 1 holds the header.
		' LockWrite lets other processes read but not write while the file is open.
		FileOpen(noFich, pathEtNomFich, OpenMode.Random, OpenAccess.Read, OpenShare.LockWrite, Len(oFichMétéoCipra))
		On Error GoTo 0
		
		'----------------------------------
		' Vérifier la version du fichier
		'----------------------------------
		
		If VérifierVersionFichCip(noFich) = False Then
			strMessage = MSG_ERREUR(gintLangue)
			strMessage = strMessage & vbCrLf & pathEtNomFich & " " & ResolveResString(NOM_STATION_PARENTHÈSES_Msg1(gintLangue), "|1", nomStation)
			strMessage = strMessage & vbCrLf & MSG_FICHIER_FORMAT_INCORRECT(gintLangue)
			ÉcrireTexteDansFichierLog(strMessage)
			ÉcrireSéparateurMsgDansFichierLog()
			FermerFichierCip(noFich)
			OuvrirFichierCipEnLecture = False
			Exit Function
		End If
		
		'----------------------------------
		' Lire et vérifier l'année des données (champ "année" de l'entête)
		'----------------------------------
		
		'NOTE: FILEGET CHANGE LEGÈREMENT LA DECLARATION TYPE DES RECORDS:
		'1) LES CHAMPS DE TYPE STRING SONT REMPLACÉS PAR UNE VALEUR VALUETYPE DE TYPE "String*n" (OÙ "n" EST LA LONGUEUR FIXE DE LA CHAÎNE).
		'  C EST-À-DIRE QUE LA "VRAIE" DECLARATION "laSignature As String * 7" SE TRANSFORME EN
		'  "laSignature" de Type "String*7".
		'  ON NE PAS AFFUBLER CE TYPE DE VALUETYPE DE ".VALUE" !
		'  DONC LE ".LASIGNATURE.VALUE" DES DECLARATIONS TYPE DEVIENT ".LASIGNATURE" DANS LE CODE.
		'2) LES DECLARATIONS TYPE DE RECORDS IMBRIQUÉS DEVIENNE AUSSI DE TYPE VALUETYPE
		'  C EST À DIRE LA "VRAIE" DECLARATION "FichierMétéoCipra.EntêteFichierMétéo As EntêteFichMétéoCipra"
		'  SE TRANSFORME EN " FichierMétéoCipra.EntêteFichierMétéo" de Type "EntêteFichMétéoCipra".
		'  IL FAUT Y AJOUTER UN "AS" et DÉFINIR UNE VARIABLE DU COUP.
		
		oEntêteCipTemp = New enrEntêteFichMétéoCipra
		
		Dim oEntêtCipVT As System.ValueType
		' Assigner variable temporaire
		oEntêtCipVT = oEntêteCipTemp
		' FileGet fills the header through a ValueType variable, then CType unboxes it back into
		' the structure. Reading the structure variable directly would not receive the data.
		FileGet(noFich, oEntêtCipVT, 1)
		oEntêteCip = CType(oEntêtCipVT, enrEntêteFichMétéoCipra)
		
		' The header year must equal the requested year exactly. On mismatch the file is closed
		' before returning.
		If oEntêteCip.année <> année Then
			strMessage = MSG_ERREUR(gintLangue)
			strMessage = strMessage & vbCrLf & pathEtNomFich & " " & ResolveResString(NOM_STATION_PARENTHÈSES_Msg1(gintLangue), "|1", nomStation)
			strMessage = strMessage & vbCrLf & ResolveResString(MSG_FICHIER_NE_CONTIENT_PAS_LA_BONNE_ANNÉE(gintLangue), "|1", CStr(oEntêteCip.année), "|2", CStr(année))
			ÉcrireTexteDansFichierLog(strMessage)
			ÉcrireSéparateurMsgDansFichierLog()
			FermerFichierCip(noFich)
			OuvrirFichierCipEnLecture = False
			Exit Function
		End If
		
		OuvrirFichierCipEnLecture = True
		Exit Function
		
Err_ouvrirFichierCip: 
		
		' Runtime error 70 is "Permission denied", for example a file locked by another process,
		' and gets its own message. Any other error logs its number and description.
		If Err.Number = 70 Then 'L'accès au fichier a été refusé
			strMessage = MSG_ERREUR(gintLangue)
			strMessage = strMessage & vbCrLf & pathEtNomFich & " " & ResolveResString(NOM_STATION_PARENTHÈSES_Msg1(gintLangue), "|1", nomStation)
			strMessage = strMessage & vbCrLf & MSG_FICHIER_ACCÈS_REFUSÉ(gintLangue)
		Else
			strMessage = MSG_ERREUR(gintLangue)
			strMessage = strMessage & vbCrLf & pathEtNomFich & " " & ResolveResString(NOM_STATION_PARENTHÈSES_Msg1(gintLangue), "|1", nomStation)
			strMessage = strMessage & vbCrLf & ResolveResString(MSG_ERREUR_NO(gintLangue), "|1", CStr(Err.Number))
			strMessage = strMessage & vbCrLf & Err.Description
		End If
		ÉcrireTexteDansFichierLog(strMessage)
		ÉcrireSéparateurMsgDansFichierLog()
		OuvrirFichierCipEnLecture = False
		
	End Function
	
	''' <summary>
	''' No existence or size check here, because Random mode creates a missing file. LockReadWrite
	''' keeps other processes from reading or writing until the file is closed.
	''' </summary>
	Public Function OuvrirFichierCipEnLectureÉcriture(ByVal pathEtNomFich As String, ByVal année As Integer, ByRef noFich As Integer) As Boolean
		
		Dim oEntêteCip As enrEntêteFichMétéoCipra
		Dim oEntêteCipTemp As enrEntêteFichMétéoCipra
		Dim oFichMétéoCipra As enrFichMétéoCipra
		Dim strMessage As String
		
		' Ouvrir le fichier
		
		noFich = FreeFile
		
		On Error GoTo ErrHandler
		FileOpen(noFich, pathEtNomFich, OpenMode.Random, OpenAccess.ReadWrite, OpenShare.LockReadWrite, Len(oFichMétéoCipra))
		On Error GoTo 0
		
		' A zero-length file is accepted as new without any header check. It returns True with the
		' file still open.
		If LOF(noFich) = 0 Then
			'Il s'agit d'un nouveau fichier
			OuvrirFichierCipEnLectureÉcriture = True
			Exit Function
		End If
		
		' Vérifier la version du fichier
		
		If VérifierVersionFichCip(noFich) = False Then
			' Unlike the read-only open, this message has no error heading and no station name.
			strMessage = pathEtNomFich & vbCrLf & MSG_FICHIER_FORMAT_INCORRECT(gintLangue)
			ÉcrireTexteDansFichierLog(strMessage)
			ÉcrireSéparateurMsgDansFichierLog()
			FermerFichierCip(noFich)
			OuvrirFichierCipEnLectureÉcriture = False
			Exit Function
		End If
		
		' Lire et vérifier l'année des données (champ "année" de l'entête)
		
		'NOTE: FILEGET CHANGE LEGÈREMENT LA DECLARATION TYPE DES RECORDS:
		'1) LES CHAMPS DE TYPE STRING SONT REMPLACÉS PAR UNE VALEUR VALUETYPE DE TYPE "String*n" (OÙ "n" EST LA LONGUEUR FIXE DE LA CHAÎNE).
		' C EST-À-DIRE QUE LA "VRAIE" DECLARATION "laSignature As String * 7" SE TRANFORME EN
		' "laSignature" de Type "String*7".
		' ON NE PAS AFFUBLER CE TYPE DE VALUETYPE DE ".VALUE" !
		' DONC LE ".LASIGNATURE.VALUE" DES DECLARATIONS TYPE DEVIENT ".LASIGNATURE" DANS LE CODE.
		'2) LES DECLARATIONS TYPE DE RECORDS IMBRIQUÉS DEVIENNE AUSSI DE TYPE VALUETYPE
		' C EST À DIRE LA "VRAIE" DECLARATION "FichierMétéoCipra.EntêteFichierMétéo As EntêteFichMétéoCipra"
		' SE TRANFORME EN " FichierMétéoCipra.EntêteFichierMétéo" de Type "EntêteFichMétéoCipra".
		oEntêteCipTemp = New enrEntêteFichMétéoCipra
		
		Dim oEntêtCipVT As System.ValueType
		' Assigner variable temporaire
		oEntêtCipVT = oEntêteCipTemp
		FileGet(noFich, oEntêtCipVT, 1)
		oEntêteCip = CType(oEntêtCipVT, enrEntêteFichMétéoCipra)
		
		If oEntêteCip.année <> année Then
			strMessage = pathEtNomFich & vbCrLf & ResolveResString(MSG_FICHIER_NE_CONTIENT_PAS_LA_BONNE_ANNÉE(gintLangue), "|1", CStr(oEntêteCip.année), "|2", CStr(année))
			ÉcrireTexteDansFichierLog(strMessage)
			ÉcrireSéparateurMsgDansFichierLog()
			FermerFichierCip(noFich)
			OuvrirFichierCipEnLectureÉcriture = False
			Exit Function
		End If
		OuvrirFichierCipEnLectureÉcriture = True
		
		Exit Function
		
ErrHandler: 
		
		' The file never opened, so there is nothing to close here.
		strMessage = pathEtNomFich & vbCrLf
		strMessage = strMessage & ResolveResString(MSG_ERREUR_NO(gintLangue), "|1", CStr(Err.Number)) & vbCrLf
		strMessage = strMessage & Err.Description
		ÉcrireTexteDansFichierLog(strMessage)
		ÉcrireSéparateurMsgDansFichierLog()
		OuvrirFichierCipEnLectureÉcriture = False
		
	End Function
	
	''' <summary>
	''' Reads record 1 and checks signature, data type and format version. It assumes noFich was
	''' opened with the record length used by the open functions.
	''' </summary>
	Private Function VérifierVersionFichCip(ByVal noFich As Integer) As Boolean
		
		Dim oEntêteCip As enrEntêteFichMétéoCipra
		Dim oEntêteCipTemp As enrEntêteFichMétéoCipra
		'NOTE: FILEGET CHANGE LEGÈREMENT LA DECLARATION TYPE DES RECORDS:
		'1) LES CHAMPS DE TYPE STRING SONT REMPLACÉS PAR UNE VALEUR VALUETYPE DE TYPE "String*n" (OÙ "n" EST LA LONGUEUR FIXE DE LA CHAÎNE).
		' C EST-À-DIRE QUE LA "VRAIE" DECLARATION "laSignature As String * 7" SE TRANFORME EN
		' "laSignature" de Type "String*7".
		' ON NE PAS AFFUBLER CE TYPE DE VALUETYPE DE ".VALUE" !
		' DONC LE ".LASIGNATURE.VALUE" DES DECLARATIONS TYPE DEVIENT ".LASIGNATURE" DANS LE CODE.
		'2) LES DECLARATIONS TYPE DE RECORDS IMBRIQUÉS DEVIENNE AUSSI DE TYPE VALUETYPE
		' C EST À DIRE LA "VRAIE" DECLARATION "FichierMétéoCipra.EntêteFichierMétéo As EntêteFichMétéoCipra"
		' SE TRANFORME EN " FichierMétéoCipra.EntêteFichierMétéo" de Type "EntêteFichMétéoCipra".
		oEntêteCipTemp = New enrEntêteFichMétéoCipra
		
		Dim oEntêtCipVT As System.ValueType
		' Assigner variable temporaire
		oEntêtCipVT = oEntêteCipTemp
		FileGet(noFich, oEntêtCipVT, 1)
		' réaffecter variable d'origine
		oEntêteCip = CType(oEntêtCipVT, enrEntêteFichMétéoCipra)
		
		' In Random mode EOF is True when the last FileGet could not read a full record. A file
		' too short for its first record is rejected.
		If EOF(noFich) = True Then
			VérifierVersionFichCip = False
			Exit Function
		End If
		
		' All three fields must match. A file with the right signature but another version still
		' fails.
		If oEntêteCip.laSignature = "CIPRA" And oEntêteCip.typeDonnées = "M" And oEntêteCip.versionFichier = gVERSION_FICHIER_CIP Then
			VérifierVersionFichCip = True
		Else
			VérifierVersionFichCip = False
		End If
		
	End Function
End Module
