Imports System.Reflection

Public Class FormAProposDe

#Region "Gestion des informations de contruction de la présente application"

    Public Sub AfficherTextes()
        ' Version actuelle du programme



        '===============================
        ' Dans l'onglet Build des propriétés du projet,
        ' cocher |x| IncrementVersionNumber Before Each Build
        ' et utiliser le format de version suivant dans My Project -> Application -> Assembly Information:
        '               1.0.*.*
        ' pour générer automatiquement un numéro de build unique lors des constructions successives du projet
        '===============================
        Dim r As String
        With System.Diagnostics.FileVersionInfo.GetVersionInfo( _
            System.Reflection.Assembly.GetExecutingAssembly.Location())
            ' si Build = 0, pas de six.un
            If (.ProductBuildPart = 0) And (.ProductPrivatePart = 0) Then
                r = .ProductMajorPart & "." & .ProductMinorPart
                ' si build <> 0 mais private = 0, six.un d'un
            ElseIf (.ProductBuildPart <> 0) And (.ProductPrivatePart = 0) Then
                r = .ProductMajorPart & "." & .ProductMinorPart & _
                "." & .ProductBuildPart
            Else
                ' ni build ni private = 0, six.un.deux.17
                r = .ProductMajorPart & "." & .ProductMinorPart & _
                    "." & .ProductBuildPart & "." & .ProductPrivatePart
            End If
        End With

        lblVersion.Text = "Version " & r
        lblAnnée.Text = "2008-2015"
    End Sub

#End Region

    ''' <summary>
    ''' The client area takes the hidden label's top-left corner as its size, (418, 109) in the
    ''' designer, so moving that label resizes the window.
    ''' </summary>
    Private Sub FormAProposDe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Les eventuels textes qui varient à chaque fois sont inscrits lors de l'affichage de cette fenêtre (Load).

        Me.ClientSize = New Size(lblDimensionsFenêtre.Left, lblDimensionsFenêtre.Top)


        AfficherTextes()

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Hiding rather than closing keeps this instance available to show again.
        Me.Hide()
    End Sub

End Class
