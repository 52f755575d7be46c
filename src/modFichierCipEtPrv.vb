''' <summary>
''' Validates the header at the start of an already open weather data file. Each check reads one
''' header record with FileGet and returns False when that read reaches end of file, as happens with
''' a file too short to hold a header. Otherwise the header must have signature CIPRA, data type M
''' or P, and the matching version constant.
''' </summary>
Module modFichierCipEtPrv
    Public Const gVERSION_FICHIER_CIP As Integer = 7
    Public Const gVERSION_FICHIER_PRV As Integer = 4


    Public Function VérifierVersionFichCip(ByVal noFich As Integer) As Boolean
        Dim enrEntête As enrEntêteFichMétéoCipra

        FileGet(noFich, enrEntête, 1)
        If EOF(noFich) Then
            VérifierVersionFichCip = False
        ElseIf enrEntête.laSignature = "CIPRA" And enrEntête.typeDonnées = "M" And enrEntête.versionFichier = gVERSION_FICHIER_CIP Then
            VérifierVersionFichCip = True
        Else
            VérifierVersionFichCip = False
        End If

    End Function

    Public Function VérifierVersionFichPrv(ByVal noFich As Integer) As Boolean
        Dim enrEntête As enrEntêteFichPrévMétéoCipra

        FileGet(noFich, enrEntête, 1)
        If EOF(noFich) Then
            VérifierVersionFichPrv = False
        ElseIf enrEntête.laSignature = "CIPRA" And enrEntête.typeDonnées = "P" And enrEntête.versionFichier = gVERSION_FICHIER_PRV Then
            VérifierVersionFichPrv = True
        Else
            VérifierVersionFichPrv = False
        End If

    End Function
End Module
