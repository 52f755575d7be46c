<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAProposDe
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAProposDe))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.picIconeApplication = New System.Windows.Forms.PictureBox()
        Me.lblAnnée = New System.Windows.Forms.Label()
        Me.lblDéveloppéPar = New System.Windows.Forms.Label()
        Me.lblNomLogiciel = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblDimensionsFenêtre = New System.Windows.Forms.Label()
        CType(Me.picIconeApplication, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(336, 8)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(72, 24)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        '
        'picIconeApplication
        '
        Me.picIconeApplication.BackColor = System.Drawing.SystemColors.Control
        Me.picIconeApplication.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picIconeApplication.Cursor = System.Windows.Forms.Cursors.Default
        Me.picIconeApplication.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picIconeApplication.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picIconeApplication.Image = CType(resources.GetObject("picIconeApplication.Image"), System.Drawing.Image)
        Me.picIconeApplication.Location = New System.Drawing.Point(8, 8)
        Me.picIconeApplication.Name = "picIconeApplication"
        Me.picIconeApplication.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picIconeApplication.Size = New System.Drawing.Size(36, 36)
        Me.picIconeApplication.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIconeApplication.TabIndex = 13
        Me.picIconeApplication.TabStop = False
        '
        'lblAnnée
        '
        Me.lblAnnée.BackColor = System.Drawing.SystemColors.Control
        Me.lblAnnée.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAnnée.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnnée.ForeColor = System.Drawing.Color.Black
        Me.lblAnnée.Location = New System.Drawing.Point(48, 80)
        Me.lblAnnée.Name = "lblAnnée"
        Me.lblAnnée.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAnnée.Size = New System.Drawing.Size(280, 14)
        Me.lblAnnée.TabIndex = 4
        Me.lblAnnée.Text = "année"
        '
        'lblDéveloppéPar
        '
        Me.lblDéveloppéPar.BackColor = System.Drawing.SystemColors.Control
        Me.lblDéveloppéPar.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDéveloppéPar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDéveloppéPar.ForeColor = System.Drawing.Color.Black
        Me.lblDéveloppéPar.Location = New System.Drawing.Point(48, 64)
        Me.lblDéveloppéPar.Name = "lblDéveloppéPar"
        Me.lblDéveloppéPar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDéveloppéPar.Size = New System.Drawing.Size(280, 14)
        Me.lblDéveloppéPar.TabIndex = 3
        Me.lblDéveloppéPar.Text = "Développé par Organisme Exemple"
        '
        'lblNomLogiciel
        '
        Me.lblNomLogiciel.BackColor = System.Drawing.SystemColors.Control
        Me.lblNomLogiciel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNomLogiciel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomLogiciel.ForeColor = System.Drawing.Color.Black
        Me.lblNomLogiciel.Location = New System.Drawing.Point(48, 8)
        Me.lblNomLogiciel.Name = "lblNomLogiciel"
        Me.lblNomLogiciel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNomLogiciel.Size = New System.Drawing.Size(280, 24)
        Me.lblNomLogiciel.TabIndex = 1
        Me.lblNomLogiciel.Text = "CIPRA-Pommier Automatique"
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.SystemColors.Control
        Me.lblVersion.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVersion.Location = New System.Drawing.Point(48, 32)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVersion.Size = New System.Drawing.Size(280, 15)
        Me.lblVersion.TabIndex = 2
        Me.lblVersion.Text = "no version"
        '
        'lblDimensionsFenêtre
        '
        Me.lblDimensionsFenêtre.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblDimensionsFenêtre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDimensionsFenêtre.Location = New System.Drawing.Point(418, 109)
        Me.lblDimensionsFenêtre.Name = "lblDimensionsFenêtre"
        Me.lblDimensionsFenêtre.Size = New System.Drawing.Size(133, 56)
        Me.lblDimensionsFenêtre.TabIndex = 5
        Me.lblDimensionsFenêtre.Text = "Le coin supérieur gauche de ce contrôle sert à calculer le ClientSize de la fenêt" & _
    "re au runtime."
        Me.lblDimensionsFenêtre.Visible = False
        '
        'FormAProposDe
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnOK
        Me.ClientSize = New System.Drawing.Size(438, 126)
        Me.Controls.Add(Me.lblDimensionsFenêtre)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.picIconeApplication)
        Me.Controls.Add(Me.lblAnnée)
        Me.Controls.Add(Me.lblDéveloppéPar)
        Me.Controls.Add(Me.lblNomLogiciel)
        Me.Controls.Add(Me.lblVersion)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormAProposDe"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "À propos de CIPRA-Pommier Automatique"
        CType(Me.picIconeApplication, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Public WithEvents picIconeApplication As System.Windows.Forms.PictureBox
    Public WithEvents lblAnnée As System.Windows.Forms.Label
    Public WithEvents lblDéveloppéPar As System.Windows.Forms.Label
    Public WithEvents lblNomLogiciel As System.Windows.Forms.Label
    Public WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblDimensionsFenêtre As System.Windows.Forms.Label
End Class
