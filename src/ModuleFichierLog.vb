Option Strict On
Option Explicit On 

''' <summary>
''' Writes go through a single VB file number, so OuvrirFichierLog must succeed before any write and
''' FermerFichierLog must come last.
''' </summary>
Module ModuleFichierLog

#Region "Déclarations"

    Public Const gNOM_FICH_LOG As String = "CipraPommierAutomatique.log"

    Private Const mSÉPARATEUR_FIN_SESSION As String = "==========================================================================="

    Private mNoFichLog As Integer

#End Region


    Public Sub ÉcrireDateHeureDansFichierLog()

        ' The leading line break leaves a blank line before each timestamp.
        ÉcrireTexteDansFichierLog(vbCrLf & Format(Now, "yyyy-MM-dd HH:mm:ss"))

    End Sub

    Public Sub ÉcrireSéparateurFinSessionDansFichierLog()

        ÉcrireTexteDansFichierLog(mSÉPARATEUR_FIN_SESSION)

    End Sub


    Public Sub ÉcrireSéparateurMsgDansFichierLog()

        ' An empty message produces an empty line that separates entries.
        ÉcrireTexteDansFichierLog("")

    End Sub


    Public Sub ÉcrireTexteDansFichierLog(ByVal msg As String)

        PrintLine(mNoFichLog, msg)

    End Sub


    Public Sub FermerFichierLog()

        FileClose(mNoFichLog)

    End Sub


    Public Function OuvrirFichierLog() As Boolean

        Dim pathEtNomFichLog As String
        Dim msg As String

        pathEtNomFichLog = PathEtNomFichierLog()

        'Prendre le prochain fichier disponible
        mNoFichLog = FreeFile()

        ' FileOpen raises an error instead of returning a status, so the handler below builds the
        ' message.
        On Error GoTo Err_OuvrirFichierLog

        'Ouvrir le fichier en mode Append
        FileOpen(mNoFichLog, pathEtNomFichLog, OpenMode.Append, OpenAccess.Write)

        On Error GoTo 0

        Return True

Err_OuvrirFichierLog:
        Select Case Err.Number
            ' Runtime error 70 is permission denied, for example when the file is locked or
            ' read-only.
            Case 70
                msg = pathEtNomFichLog & vbCrLf & MSG_FICHIER_ACCÈS_REFUSÉ(gintLangue)
            Case Else
                msg = pathEtNomFichLog & vbCrLf & ResolveResString(MSG_ERREUR_NO(gintLangue), "|1", CStr(Err.Number)) & vbCrLf & Err.Description
        End Select
        ' A message box is used even in automatic mode because the log itself could not be opened.
        MsgBox(msg, MsgBoxStyle.Critical, "CIPRA-Pommier Automatique")
        Return False

    End Function

    Private Function PathEtNomFichierLog() As String

        Dim pathEtNomFichLog As String
        pathEtNomFichLog = CheminPourLesDonnéesDeLApplication()
        pathEtNomFichLog = System.IO.Path.Combine(pathEtNomFichLog, gNOM_FICH_LOG)
        Return pathEtNomFichLog

    End Function


    ''' <summary>
    ''' Keeps only the text after the first session separator line found past the first (size −
    ''' 250000) characters, or all the lines past them when they hold no separator.
    ''' </summary>
    Public Function RéduireTailleFichierLog() As Boolean

        'Cette fonction retire la première partie du contenu du fichier log quand celui-ci a plus de 0,5 Mo
        '(elle laisse toutefois toujours au moins 0,25 Mo).
        'Elle ne garde que la partie du fichier qui suit le premier mSÉPARATEUR_FIN_SESSION trouvé dans les 0,25 derniers Mo.
        Dim pathEtNomFichLog As String
        Dim reader As System.IO.StreamReader
        Dim writer As System.IO.StreamWriter
        Dim fichier As System.IO.FileInfo
        Dim msg, ligneLue As String
        Dim tailleFichier As Long
        Dim taillePartieÀEffacer, nbCarLus As Integer
        Dim buffer() As Char
        Dim lignesSansSéparateur As New System.Text.StringBuilder

        pathEtNomFichLog = PathEtNomFichierLog()

        If System.IO.File.Exists(pathEtNomFichLog) Then

            'Vérifier quelle est la taille du fichier
            fichier = My.Computer.FileSystem.GetFileInfo(pathEtNomFichLog)
            tailleFichier = fichier.Length

            ' With a 600000-byte file, about 350001 characters are skipped and at most about
            ' 250000 remain before the search for a separator.
            If tailleFichier > 500000 Then

                'Taille du fichier plus grosse que 0,5 Mo, donc vider le début du fichier tout en
                'lui laissant au moins 0,25 Mo.

                On Error GoTo Err_ReduireTailleFichier

                'Ouvrir le fichier log en lecture
                reader = My.Computer.FileSystem.OpenTextFileReader(pathEtNomFichLog, System.Text.Encoding.Default) 'Encoding pour windows-1252

                'Déterminer quel est la taille de la partie à effacer, yc la première partie de la 1re ligne que l'on n'effacera pas mais dans laquelle on n'écrira pas.
                taillePartieÀEffacer = CInt(tailleFichier - 250000) 'Supprimer tout sauf les 250 000 derniers caractères
                ' ReDim with an upper bound of n allocates n + 1 elements, so one character more
                ' than taillePartieÀEffacer is skipped.
                ReDim buffer(taillePartieÀEffacer)

                'Lire le contenu pour se positionner pour la suite
                nbCarLus = reader.ReadBlock(buffer, buffer.GetLowerBound(0), buffer.GetLength(0))

                'Avancer de ligne en ligne jusqu'au premier séparateur
                Do While Not reader.EndOfStream
                    ligneLue = reader.ReadLine
                    If ligneLue = mSÉPARATEUR_FIN_SESSION Then
                        'C'est le premier séparateur rencontré
                        Exit Do
                    End If
                    lignesSansSéparateur.Append(ligneLue).Append(vbCrLf)
                Loop

                'Lire le reste du fichier (début pas le caractère de fin de ligne du séparateur);
                'sans séparateur, garder les lignes lues
                If ligneLue = mSÉPARATEUR_FIN_SESSION Then
                    ligneLue = reader.ReadToEnd
                Else
                    ligneLue = lignesSansSéparateur.ToString
                End If
                reader.Close()

                'Écrire le reste dans le fichier (écrase le précédent)
                writer = My.Computer.FileSystem.OpenTextFileWriter(pathEtNomFichLog, False, System.Text.Encoding.Default) 'Encoding pour windows-1252
                writer.Write(ligneLue)
                writer.Close()

                On Error GoTo 0

            End If

        End If

        ' This return comes before the handler label, so the handler runs only after an error.
        Return True

Err_ReduireTailleFichier:
        msg = ResolveResString(MSG_ERREUR_RÉDUIRE_FICHIER_LOG(gintLangue), "|1", pathEtNomFichLog) & vbCrLf & vbCrLf
        msg = msg & ResolveResString(MSG_ERREUR_NO(gintLangue), "|1", CStr(Err.Number)) & vbCrLf & Err.Description
        MsgBox(msg, MsgBoxStyle.Critical, "CIPRA-Pommier Automatique")
        Return False

    End Function

End Module
