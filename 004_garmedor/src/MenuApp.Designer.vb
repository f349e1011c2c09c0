<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MenuApp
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MenuApp))
		Me.lblVersion = New System.Windows.Forms.Label()
		Me.lblCurrentDate = New System.Windows.Forms.Label()
		Me.appSplit = New System.Windows.Forms.SplitContainer()
		Me.btnQuitter = New System.Windows.Forms.Button()
		Me.Panel3 = New System.Windows.Forms.Panel()
		Me.btnUpdate = New System.Windows.Forms.Button()
		Me.Panel2 = New System.Windows.Forms.Panel()
		Me.btnFormulaire = New System.Windows.Forms.Button()
		Me.Panel1 = New System.Windows.Forms.Panel()
		Me.btnLogiciel = New System.Windows.Forms.Button()
		Me.pnlControle = New System.Windows.Forms.Panel()
		Me.panelBanner = New System.Windows.Forms.Panel()
		Me.btnLangue = New System.Windows.Forms.Button()
		Me.Panel4 = New System.Windows.Forms.Panel()
		Me.Panel5 = New System.Windows.Forms.Panel()
		Me.Panel6 = New System.Windows.Forms.Panel()
		Me.Panel8 = New System.Windows.Forms.Panel()
		Me.StatusBar1 = New System.Windows.Forms.StatusBar()
		Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
		Me.Panel7 = New System.Windows.Forms.Panel()
		Me.Panel9 = New System.Windows.Forms.Panel()
		Me.Panel10 = New System.Windows.Forms.Panel()
		CType(Me.appSplit, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.appSplit.Panel1.SuspendLayout()
		Me.appSplit.Panel2.SuspendLayout()
		Me.appSplit.SuspendLayout()
		Me.panelBanner.SuspendLayout()
		Me.Panel7.SuspendLayout()
		Me.SuspendLayout()
		'
		'lblVersion
		'
		Me.lblVersion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblVersion.AutoSize = True
		Me.lblVersion.BackColor = System.Drawing.Color.Transparent
		Me.lblVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblVersion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(79, Byte), Integer))
		Me.lblVersion.Location = New System.Drawing.Point(560, 133)
		Me.lblVersion.Name = "lblVersion"
		Me.lblVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblVersion.Size = New System.Drawing.Size(199, 16)
		Me.lblVersion.TabIndex = 2
		Me.lblVersion.Text = "Version : 1.0.0 (Septembre 2010)"
		Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblCurrentDate
		'
		Me.lblCurrentDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblCurrentDate.AutoSize = True
		Me.lblCurrentDate.BackColor = System.Drawing.Color.Transparent
		Me.lblCurrentDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCurrentDate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(79, Byte), Integer))
		Me.lblCurrentDate.Location = New System.Drawing.Point(560, 105)
		Me.lblCurrentDate.Name = "lblCurrentDate"
		Me.lblCurrentDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCurrentDate.Size = New System.Drawing.Size(37, 16)
		Me.lblCurrentDate.TabIndex = 1
		Me.lblCurrentDate.Text = "Date"
		Me.lblCurrentDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'appSplit
		'
		Me.appSplit.Dock = System.Windows.Forms.DockStyle.Fill
		Me.appSplit.IsSplitterFixed = True
		Me.appSplit.Location = New System.Drawing.Point(10, 182)
		Me.appSplit.Name = "appSplit"
		'
		'appSplit.Panel1
		'
		Me.appSplit.Panel1.BackColor = System.Drawing.SystemColors.Control
		Me.appSplit.Panel1.Controls.Add(Me.btnQuitter)
		Me.appSplit.Panel1.Controls.Add(Me.Panel3)
		Me.appSplit.Panel1.Controls.Add(Me.btnUpdate)
		Me.appSplit.Panel1.Controls.Add(Me.Panel2)
		Me.appSplit.Panel1.Controls.Add(Me.btnFormulaire)
		Me.appSplit.Panel1.Controls.Add(Me.Panel1)
		Me.appSplit.Panel1.Controls.Add(Me.btnLogiciel)
		'
		'appSplit.Panel2
		'
		Me.appSplit.Panel2.Controls.Add(Me.pnlControle)
		Me.appSplit.Size = New System.Drawing.Size(764, 330)
		Me.appSplit.SplitterDistance = 196
		Me.appSplit.TabIndex = 3
		'
		'btnQuitter
		'
		Me.btnQuitter.BackgroundImage = My.Resources.Resources.Quitter
		Me.btnQuitter.Dock = System.Windows.Forms.DockStyle.Fill
		Me.btnQuitter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btnQuitter.Location = New System.Drawing.Point(0, 264)
		Me.btnQuitter.Name = "btnQuitter"
		Me.btnQuitter.Size = New System.Drawing.Size(196, 66)
		Me.btnQuitter.TabIndex = 6
		Me.btnQuitter.UseVisualStyleBackColor = True
		'
		'Panel3
		'
		Me.Panel3.BackColor = System.Drawing.Color.Transparent
		Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
		Me.Panel3.Location = New System.Drawing.Point(0, 257)
		Me.Panel3.Name = "Panel3"
		Me.Panel3.Size = New System.Drawing.Size(196, 7)
		Me.Panel3.TabIndex = 8
		'
		'btnUpdate
		'
		Me.btnUpdate.BackgroundImage = CType(resources.GetObject("btnUpdate.BackgroundImage"), System.Drawing.Image)
		Me.btnUpdate.Dock = System.Windows.Forms.DockStyle.Top
		Me.btnUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btnUpdate.Location = New System.Drawing.Point(0, 176)
		Me.btnUpdate.Name = "btnUpdate"
		Me.btnUpdate.Size = New System.Drawing.Size(196, 81)
		Me.btnUpdate.TabIndex = 5
		Me.btnUpdate.UseVisualStyleBackColor = True
		'
		'Panel2
		'
		Me.Panel2.BackColor = System.Drawing.Color.Transparent
		Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
		Me.Panel2.Location = New System.Drawing.Point(0, 169)
		Me.Panel2.Name = "Panel2"
		Me.Panel2.Size = New System.Drawing.Size(196, 7)
		Me.Panel2.TabIndex = 7
		'
		'btnFormulaire
		'
		Me.btnFormulaire.BackgroundImage = My.Resources.Resources.Formulaires
		Me.btnFormulaire.Dock = System.Windows.Forms.DockStyle.Top
		Me.btnFormulaire.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btnFormulaire.Location = New System.Drawing.Point(0, 88)
		Me.btnFormulaire.Name = "btnFormulaire"
		Me.btnFormulaire.Size = New System.Drawing.Size(196, 81)
		Me.btnFormulaire.TabIndex = 2
		Me.btnFormulaire.UseVisualStyleBackColor = True
		'
		'Panel1
		'
		Me.Panel1.BackColor = System.Drawing.Color.Transparent
		Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Panel1.Location = New System.Drawing.Point(0, 81)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(196, 7)
		Me.Panel1.TabIndex = 1
		'
		'btnLogiciel
		'
		Me.btnLogiciel.BackgroundImage = CType(resources.GetObject("btnLogiciel.BackgroundImage"), System.Drawing.Image)
		Me.btnLogiciel.Dock = System.Windows.Forms.DockStyle.Top
		Me.btnLogiciel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btnLogiciel.Location = New System.Drawing.Point(0, 0)
		Me.btnLogiciel.Name = "btnLogiciel"
		Me.btnLogiciel.Size = New System.Drawing.Size(196, 81)
		Me.btnLogiciel.TabIndex = 0
		Me.btnLogiciel.UseVisualStyleBackColor = True
		'
		'pnlControle
		'
		Me.pnlControle.BackColor = System.Drawing.Color.White
		Me.pnlControle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.pnlControle.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnlControle.Location = New System.Drawing.Point(0, 0)
		Me.pnlControle.Name = "pnlControle"
		Me.pnlControle.Size = New System.Drawing.Size(564, 330)
		Me.pnlControle.TabIndex = 0
		'
		'panelBanner
		'
		Me.panelBanner.BackColor = System.Drawing.Color.White
		Me.panelBanner.BackgroundImage = My.Resources.Resources.Menu_entree_UL
		Me.panelBanner.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
		Me.panelBanner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.panelBanner.Controls.Add(Me.btnLangue)
		Me.panelBanner.Controls.Add(Me.lblVersion)
		Me.panelBanner.Controls.Add(Me.lblCurrentDate)
		Me.panelBanner.Dock = System.Windows.Forms.DockStyle.Top
		Me.panelBanner.Location = New System.Drawing.Point(10, 10)
		Me.panelBanner.MaximumSize = New System.Drawing.Size(764, 162)
		Me.panelBanner.MinimumSize = New System.Drawing.Size(764, 162)
		Me.panelBanner.Name = "panelBanner"
		Me.panelBanner.Size = New System.Drawing.Size(764, 162)
		Me.panelBanner.TabIndex = 2
		'
		'btnLangue
		'
		Me.btnLangue.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnLangue.BackgroundImage = CType(resources.GetObject("btnLangue.BackgroundImage"), System.Drawing.Image)
		Me.btnLangue.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btnLangue.Location = New System.Drawing.Point(680, 5)
		Me.btnLangue.Name = "btnLangue"
		Me.btnLangue.Size = New System.Drawing.Size(75, 23)
		Me.btnLangue.TabIndex = 3
		Me.btnLangue.UseVisualStyleBackColor = True
		'
		'Panel4
		'
		Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
		Me.Panel4.Location = New System.Drawing.Point(0, 0)
		Me.Panel4.Name = "Panel4"
		Me.Panel4.Size = New System.Drawing.Size(784, 10)
		Me.Panel4.TabIndex = 4
		'
		'Panel5
		'
		Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
		Me.Panel5.Location = New System.Drawing.Point(0, 10)
		Me.Panel5.Name = "Panel5"
		Me.Panel5.Size = New System.Drawing.Size(10, 538)
		Me.Panel5.TabIndex = 5
		'
		'Panel6
		'
		Me.Panel6.Dock = System.Windows.Forms.DockStyle.Right
		Me.Panel6.Location = New System.Drawing.Point(774, 10)
		Me.Panel6.Name = "Panel6"
		Me.Panel6.Size = New System.Drawing.Size(10, 538)
		Me.Panel6.TabIndex = 6
		'
		'Panel8
		'
		Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
		Me.Panel8.Location = New System.Drawing.Point(10, 172)
		Me.Panel8.Name = "Panel8"
		Me.Panel8.Size = New System.Drawing.Size(764, 10)
		Me.Panel8.TabIndex = 8
		'
		'StatusBar1
		'
		Me.StatusBar1.Dock = System.Windows.Forms.DockStyle.Left
		Me.StatusBar1.Location = New System.Drawing.Point(0, 0)
		Me.StatusBar1.Name = "StatusBar1"
		Me.StatusBar1.Size = New System.Drawing.Size(564, 16)
		Me.StatusBar1.SizingGrip = False
		Me.StatusBar1.TabIndex = 0
		Me.StatusBar1.Text = "StatusBar1"
		'
		'ProgressBar1
		'
		Me.ProgressBar1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ProgressBar1.Location = New System.Drawing.Point(564, 0)
		Me.ProgressBar1.Name = "ProgressBar1"
		Me.ProgressBar1.Size = New System.Drawing.Size(200, 16)
		Me.ProgressBar1.TabIndex = 9
		'
		'Panel7
		'
		Me.Panel7.Controls.Add(Me.ProgressBar1)
		Me.Panel7.Controls.Add(Me.StatusBar1)
		Me.Panel7.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.Panel7.Location = New System.Drawing.Point(10, 522)
		Me.Panel7.Name = "Panel7"
		Me.Panel7.Size = New System.Drawing.Size(764, 16)
		Me.Panel7.TabIndex = 0
		'
		'Panel9
		'
		Me.Panel9.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.Panel9.Location = New System.Drawing.Point(10, 538)
		Me.Panel9.Name = "Panel9"
		Me.Panel9.Size = New System.Drawing.Size(764, 10)
		Me.Panel9.TabIndex = 0
		'
		'Panel10
		'
		Me.Panel10.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.Panel10.Location = New System.Drawing.Point(10, 512)
		Me.Panel10.Name = "Panel10"
		Me.Panel10.Size = New System.Drawing.Size(764, 10)
		Me.Panel10.TabIndex = 1
		'
		'MenuApp
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.ClientSize = New System.Drawing.Size(784, 548)
		Me.Controls.Add(Me.appSplit)
		Me.Controls.Add(Me.Panel10)
		Me.Controls.Add(Me.Panel7)
		Me.Controls.Add(Me.Panel9)
		Me.Controls.Add(Me.Panel8)
		Me.Controls.Add(Me.panelBanner)
		Me.Controls.Add(Me.Panel6)
		Me.Controls.Add(Me.Panel5)
		Me.Controls.Add(Me.Panel4)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.MaximumSize = New System.Drawing.Size(792, 575)
		Me.MinimumSize = New System.Drawing.Size(792, 575)
		Me.Name = "MenuApp"
		Me.Text = "Exemplia"
		Me.appSplit.Panel1.ResumeLayout(False)
		Me.appSplit.Panel2.ResumeLayout(False)
		CType(Me.appSplit, System.ComponentModel.ISupportInitialize).EndInit()
		Me.appSplit.ResumeLayout(False)
		Me.panelBanner.ResumeLayout(False)
		Me.panelBanner.PerformLayout()
		Me.Panel7.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblCurrentDate As System.Windows.Forms.Label
    Friend WithEvents appSplit As System.Windows.Forms.SplitContainer
    Friend WithEvents btnFormulaire As System.Windows.Forms.Button
    Friend WithEvents btnLogiciel As System.Windows.Forms.Button
    Friend WithEvents panelBanner As System.Windows.Forms.Panel
    Friend WithEvents btnQuitter As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnLangue As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
	Friend WithEvents pnlControle As System.Windows.Forms.Panel
	Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel

End Class
