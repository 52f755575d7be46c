' Stand-in for DAO (Microsoft Data Access Objects, Windows COM), which is not to be had here.
' Only the members that the program calls. The work is handed on to SQLite through Mono's
' Mono.Data.Sqlite: a database file keeps the name the program gives it (Cipra.mdb, ...) but holds
' an SQLite database made from the schemas in stubs/schemas. The SQL is run as given.
Imports Mono.Data.Sqlite

Namespace dao

    Public Enum RecordsetTypeEnum
        dbOpenTable = 1
        dbOpenDynaset = 2
        dbOpenSnapshot = 4
    End Enum

    Public Class DBEngine

        ''' <summary>Opens an existing database file; a missing file raises an error.</summary>
        Public Function OpenDatabase(ByVal Name As String, Optional ByVal Options As Object = Nothing, _
                                     Optional ByVal [ReadOnly] As Object = Nothing, _
                                     Optional ByVal Connect As Object = Nothing) As Database
            If Not System.IO.File.Exists(Name) Then
                Throw New System.IO.FileNotFoundException("Fichier introuvable : " & Name, Name)
            End If
            Dim chaîne As String = "Data Source=" & Name & ";FailIfMissing=True"
            If CBool(If([ReadOnly], False)) Then chaîne &= ";Read Only=True"
            Dim connexion As New SqliteConnection(chaîne)
            connexion.Open()
            Return New Database(connexion)
        End Function

    End Class

    Public Class DBEngineClass
        Inherits DBEngine
    End Class

    Public Class Database

        Private ReadOnly mConnexion As SqliteConnection

        Friend Sub New(ByVal connexion As SqliteConnection)
            mConnexion = connexion
        End Sub

        ''' <summary>A table name alone gives all its rows; anything else is run as SQL.</summary>
        Public Function OpenRecordset(ByVal Name As String, Optional ByVal Type As Object = Nothing) As Recordset
            Dim sql As String = Name
            If Not Name.TrimStart().StartsWith("SELECT", StringComparison.OrdinalIgnoreCase) Then
                sql = "SELECT * FROM """ & Name & """"
            End If
            Dim table As New System.Data.DataTable()
            ' Columns only, no keys of the source tables: a UNIQUE column may repeat in a join.
            Using adaptateur As New SqliteDataAdapter(sql, mConnexion)
                adaptateur.Fill(table)
            End Using
            Return New Recordset(table)
        End Function

        Public Sub Close()
            mConnexion.Close()
        End Sub

    End Class

    Public Class Field

        Private ReadOnly mValeur As Object

        Friend Sub New(ByVal valeur As Object)
            mValeur = valeur
        End Sub

        Public ReadOnly Property Value() As Object
            Get
                Return mValeur
            End Get
        End Property

    End Class

    ''' <summary>All rows are read when it is opened; the cursor starts on the first one.</summary>
    Public Class Recordset

        Private ReadOnly mTable As System.Data.DataTable
        Private mPosition As Integer

        Friend Sub New(ByVal table As System.Data.DataTable)
            mTable = table
        End Sub

        Public ReadOnly Property BOF() As Boolean
            Get
                Return mTable.Rows.Count = 0 OrElse mPosition < 0
            End Get
        End Property

        Public ReadOnly Property EOF() As Boolean
            Get
                Return mPosition >= mTable.Rows.Count
            End Get
        End Property

        ''' <summary>The name is matched without regard to case, as DAO does.</summary>
        Public ReadOnly Property Fields(ByVal Name As String) As Field
            Get
                If EOF OrElse mPosition < 0 Then Throw New InvalidOperationException("Aucun enregistrement courant.")
                For Each colonne As System.Data.DataColumn In mTable.Columns
                    If String.Compare(colonne.ColumnName, Name, StringComparison.OrdinalIgnoreCase) = 0 Then
                        Return New Field(mTable.Rows(mPosition)(colonne))
                    End If
                Next
                Throw New IndexOutOfRangeException("Élément non trouvé dans cette collection : " & Name)
            End Get
        End Property

        Public Sub MoveFirst()
            If mTable.Rows.Count = 0 Then Throw New InvalidOperationException("Aucun enregistrement courant.")
            mPosition = 0
        End Sub

        Public Sub MoveNext()
            If EOF Then Throw New InvalidOperationException("Aucun enregistrement courant.")
            mPosition += 1
        End Sub

        Public Sub Close()
        End Sub

    End Class

End Namespace
