<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormat
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cboDecimal = New System.Windows.Forms.ComboBox()
        Me.txtChiffre = New System.Windows.Forms.TextBox()
        Me.cboGroupement = New System.Windows.Forms.ComboBox()
        Me.cboDate = New System.Windows.Forms.ComboBox()
        Me.txtDate = New System.Windows.Forms.TextBox()
        Me.lblDecimal = New System.Windows.Forms.Label()
        Me.lblGroupement = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.lblDollar = New System.Windows.Forms.Label()
        Me.cboDollar = New System.Windows.Forms.ComboBox()
        Me.grpApercu = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkCouvRapport = New System.Windows.Forms.CheckBox()
        Me.grpApercu.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboDecimal
        '
        Me.cboDecimal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDecimal.FormattingEnabled = True
        Me.cboDecimal.Location = New System.Drawing.Point(188, 73)
        Me.cboDecimal.Name = "cboDecimal"
        Me.cboDecimal.Size = New System.Drawing.Size(92, 21)
        Me.cboDecimal.TabIndex = 2
        '
        'txtChiffre
        '
        Me.txtChiffre.Location = New System.Drawing.Point(49, 19)
        Me.txtChiffre.Name = "txtChiffre"
        Me.txtChiffre.ReadOnly = True
        Me.txtChiffre.Size = New System.Drawing.Size(97, 20)
        Me.txtChiffre.TabIndex = 1
        Me.txtChiffre.Text = "123 456 789.12 $"
        Me.txtChiffre.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboGroupement
        '
        Me.cboGroupement.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGroupement.FormattingEnabled = True
        Me.cboGroupement.Location = New System.Drawing.Point(188, 106)
        Me.cboGroupement.Name = "cboGroupement"
        Me.cboGroupement.Size = New System.Drawing.Size(92, 21)
        Me.cboGroupement.TabIndex = 4
        '
        'cboDate
        '
        Me.cboDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDate.FormattingEnabled = True
        Me.cboDate.Location = New System.Drawing.Point(188, 171)
        Me.cboDate.Name = "cboDate"
        Me.cboDate.Size = New System.Drawing.Size(92, 21)
        Me.cboDate.TabIndex = 8
        '
        'txtDate
        '
        Me.txtDate.Location = New System.Drawing.Point(198, 19)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.ReadOnly = True
        Me.txtDate.Size = New System.Drawing.Size(70, 20)
        Me.txtDate.TabIndex = 3
        Me.txtDate.Text = "2011-12-31"
        Me.txtDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDecimal
        '
        Me.lblDecimal.AutoSize = True
        Me.lblDecimal.Location = New System.Drawing.Point(10, 81)
        Me.lblDecimal.Name = "lblDecimal"
        Me.lblDecimal.Size = New System.Drawing.Size(86, 13)
        Me.lblDecimal.TabIndex = 1
        Me.lblDecimal.Text = "Symbole décimal"
        '
        'lblGroupement
        '
        Me.lblGroupement.AutoSize = True
        Me.lblGroupement.Location = New System.Drawing.Point(10, 114)
        Me.lblGroupement.Name = "lblGroupement"
        Me.lblGroupement.Size = New System.Drawing.Size(121, 13)
        Me.lblGroupement.TabIndex = 3
        Me.lblGroupement.Text = "Symbole de groupement"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(12, 179)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(63, 13)
        Me.lblDate.TabIndex = 7
        Me.lblDate.Text = "Format date"
        '
        'lblDollar
        '
        Me.lblDollar.AutoSize = True
        Me.lblDollar.Location = New System.Drawing.Point(12, 146)
        Me.lblDollar.Name = "lblDollar"
        Me.lblDollar.Size = New System.Drawing.Size(88, 13)
        Me.lblDollar.TabIndex = 5
        Me.lblDollar.Text = "Format monétaire"
        '
        'cboDollar
        '
        Me.cboDollar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDollar.FormattingEnabled = True
        Me.cboDollar.Location = New System.Drawing.Point(188, 138)
        Me.cboDollar.Name = "cboDollar"
        Me.cboDollar.Size = New System.Drawing.Size(92, 21)
        Me.cboDollar.TabIndex = 6
        '
        'grpApercu
        '
        Me.grpApercu.Controls.Add(Me.Label2)
        Me.grpApercu.Controls.Add(Me.Label1)
        Me.grpApercu.Controls.Add(Me.txtDate)
        Me.grpApercu.Controls.Add(Me.txtChiffre)
        Me.grpApercu.Location = New System.Drawing.Point(9, 5)
        Me.grpApercu.Margin = New System.Windows.Forms.Padding(0)
        Me.grpApercu.Name = "grpApercu"
        Me.grpApercu.Size = New System.Drawing.Size(274, 47)
        Me.grpApercu.TabIndex = 0
        Me.grpApercu.TabStop = False
        Me.grpApercu.Text = "Aperçu"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Chiffre"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(162, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Date"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(12, 213)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(271, 10)
        Me.Panel1.TabIndex = 9
        '
        'chkCouvRapport
        '
        Me.chkCouvRapport.AutoSize = True
        Me.chkCouvRapport.Location = New System.Drawing.Point(13, 233)
        Me.chkCouvRapport.Name = "chkCouvRapport"
        Me.chkCouvRapport.Size = New System.Drawing.Size(212, 17)
        Me.chkCouvRapport.TabIndex = 10
        Me.chkCouvRapport.Text = "Ajouter une page couverture au rapport"
        Me.chkCouvRapport.UseVisualStyleBackColor = True
        '
        'frmFormat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 267)
        Me.Controls.Add(Me.chkCouvRapport)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.grpApercu)
        Me.Controls.Add(Me.lblDollar)
        Me.Controls.Add(Me.cboDollar)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.lblGroupement)
        Me.Controls.Add(Me.lblDecimal)
        Me.Controls.Add(Me.cboDate)
        Me.Controls.Add(Me.cboGroupement)
        Me.Controls.Add(Me.cboDecimal)
        Me.Icon = My.Resources.Resources.definir1
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(300, 295)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(300, 295)
        Me.Name = "frmFormat"
        Me.Text = "Format"
        Me.grpApercu.ResumeLayout(False)
        Me.grpApercu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboDecimal As System.Windows.Forms.ComboBox
    Friend WithEvents txtChiffre As System.Windows.Forms.TextBox
    Friend WithEvents cboGroupement As System.Windows.Forms.ComboBox
    Friend WithEvents cboDate As System.Windows.Forms.ComboBox
    Friend WithEvents txtDate As System.Windows.Forms.TextBox
    Friend WithEvents lblDecimal As System.Windows.Forms.Label
    Friend WithEvents lblGroupement As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblDollar As System.Windows.Forms.Label
    Friend WithEvents cboDollar As System.Windows.Forms.ComboBox
    Friend WithEvents grpApercu As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkCouvRapport As System.Windows.Forms.CheckBox
End Class
