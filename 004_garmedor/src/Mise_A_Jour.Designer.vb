<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Mise_A_Jour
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
        Me.cmd1 = New System.Windows.Forms.Button()
        Me.LinkLbl2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLbl1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLbl3 = New System.Windows.Forms.LinkLabel()
        Me.LBox1 = New System.Windows.Forms.ListView()
        Me.Colonne1 = New System.Windows.Forms.ColumnHeader()
        Me.SuspendLayout()
        '
        'cmd1
        '
        Me.cmd1.Location = New System.Drawing.Point(392, 185)
        Me.cmd1.Name = "cmd1"
        Me.cmd1.Size = New System.Drawing.Size(129, 42)
        Me.cmd1.TabIndex = 2
        Me.cmd1.Text = "test"
        Me.cmd1.UseVisualStyleBackColor = True
        '
        'LinkLbl2
        '
        Me.LinkLbl2.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.LinkLbl2.LinkArea = New System.Windows.Forms.LinkArea(76, 25)
        Me.LinkLbl2.Location = New System.Drawing.Point(25, 46)
        Me.LinkLbl2.Name = "LinkLbl2"
        Me.LinkLbl2.Size = New System.Drawing.Size(513, 17)
        Me.LinkLbl2.TabIndex = 3
        Me.LinkLbl2.TabStop = True
        Me.LinkLbl2.Text = "Pour obtenir la nouvelle version, veuillez vous rendre sur notre site web : http:/" & _
            "/www.assur.example/"
        Me.LinkLbl2.UseCompatibleTextRendering = True
        '
        'LinkLbl1
        '
        Me.LinkLbl1.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.LinkLbl1.LinkArea = New System.Windows.Forms.LinkArea(78, 0)
        Me.LinkLbl1.Location = New System.Drawing.Point(25, 19)
        Me.LinkLbl1.Name = "LinkLbl1"
        Me.LinkLbl1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LinkLbl1.Size = New System.Drawing.Size(411, 17)
        Me.LinkLbl1.TabIndex = 6
        Me.LinkLbl1.Text = "Une nouvelle version du logiciel est disponible. Il s'agit de la version 2.1.0."
        Me.LinkLbl1.UseCompatibleTextRendering = True
        '
        'LinkLbl3
        '
        Me.LinkLbl3.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.LinkLbl3.LinkArea = New System.Windows.Forms.LinkArea(65, 0)
        Me.LinkLbl3.Location = New System.Drawing.Point(25, 73)
        Me.LinkLbl3.Name = "LinkLbl3"
        Me.LinkLbl3.Size = New System.Drawing.Size(372, 17)
        Me.LinkLbl3.TabIndex = 7
        Me.LinkLbl3.Text = "Voici la liste des changements effectifs avec cette mise à jour :"
        Me.LinkLbl3.UseCompatibleTextRendering = True
        '
        'LBox1
        '
        Me.LBox1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Colonne1})
        Me.LBox1.FullRowSelect = True
        Me.LBox1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.LBox1.LabelWrap = False
        Me.LBox1.Location = New System.Drawing.Point(25, 100)
        Me.LBox1.MultiSelect = False
        Me.LBox1.Name = "LBox1"
        Me.LBox1.Size = New System.Drawing.Size(496, 79)
        Me.LBox1.TabIndex = 8
        Me.LBox1.UseCompatibleStateImageBehavior = False
        Me.LBox1.View = System.Windows.Forms.View.Details
        '
        'Mise_A_Jour
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(540, 233)
        Me.Controls.Add(Me.LBox1)
        Me.Controls.Add(Me.LinkLbl3)
        Me.Controls.Add(Me.LinkLbl1)
        Me.Controls.Add(Me.LinkLbl2)
        Me.Controls.Add(Me.cmd1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Mise_A_Jour"
        Me.Text = "Mise à jour du logiciel"
        Me.TopMost = True
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents cmd1 As System.Windows.Forms.Button
    Friend WithEvents LinkLbl2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLbl1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLbl3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LBox1 As System.Windows.Forms.ListView
    Friend WithEvents Colonne1 As System.Windows.Forms.ColumnHeader
End Class
