<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCourtier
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
        Me.txtTel = New System.Windows.Forms.MaskedTextBox
        Me.txtNom = New System.Windows.Forms.TextBox
        Me.lblTel = New System.Windows.Forms.Label
        Me.lblNomCourtier = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtTel
        '
        Me.txtTel.Location = New System.Drawing.Point(135, 41)
        Me.txtTel.Mask = "(000)000-0000"
        Me.txtTel.Name = "txtTel"
        Me.txtTel.Size = New System.Drawing.Size(86, 20)
        Me.txtTel.TabIndex = 3
        '
        'txtNom
        '
        Me.txtNom.Location = New System.Drawing.Point(135, 7)
        Me.txtNom.Name = "txtNom"
        Me.txtNom.Size = New System.Drawing.Size(175, 20)
        Me.txtNom.TabIndex = 1
        '
        'lblTel
        '
        Me.lblTel.AutoSize = True
        Me.lblTel.Location = New System.Drawing.Point(14, 48)
        Me.lblTel.Name = "lblTel"
        Me.lblTel.Size = New System.Drawing.Size(64, 13)
        Me.lblTel.TabIndex = 2
        Me.lblTel.Text = "Téléphone :"
        '
        'lblNomCourtier
        '
        Me.lblNomCourtier.AutoSize = True
        Me.lblNomCourtier.Location = New System.Drawing.Point(14, 14)
        Me.lblNomCourtier.Name = "lblNomCourtier"
        Me.lblNomCourtier.Size = New System.Drawing.Size(35, 13)
        Me.lblNomCourtier.TabIndex = 0
        Me.lblNomCourtier.Text = "Nom :"
        '
        'frmCourtier
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(324, 92)
        Me.Controls.Add(Me.txtTel)
        Me.Controls.Add(Me.txtNom)
        Me.Controls.Add(Me.lblTel)
        Me.Controls.Add(Me.lblNomCourtier)
        Me.Icon = My.Resources.info_courtier1
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(332, 120)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(332, 120)
        Me.Name = "frmCourtier"
        Me.Text = "Courtier"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtTel As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtNom As System.Windows.Forms.TextBox
    Friend WithEvents lblTel As System.Windows.Forms.Label
    Friend WithEvents lblNomCourtier As System.Windows.Forms.Label
End Class
