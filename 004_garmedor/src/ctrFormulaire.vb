' Builds a tabbed list of forms from an XML file in the forms directory and opens each form's PDF
' on request. On load, each table read from Formulaires.xml becomes a tab holding a one-column
' list view. Row 0 of each table gives the tab caption, and the later rows give items whose Name
' is the form code. Double-clicking an item, or pressing Enter on it, builds a language-prefixed
' PDF path from that code and opens it through the shell. The shared Texte field holds the text
' column name after loading and is later reused for the file prefix.
Imports System.Data
Imports System.Data.DataTable
Imports System.IO
Imports System.Xml

Public Class CtrFormulaire
    Private Chemin As String = getDefaultDirectory("uvie-forms")
    Dim Texte As String

    Private Sub CtrFormulaire_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim TableFormulaire As New DataSet
        Dim ReadXmlPath As String = Chemin & "\Formulaires.xml"

        If File.Exists(ReadXmlPath) Then
            Using str As New StreamReader(ReadXmlPath)
                TableFormulaire.ReadXml(str)
            End Using
            ' The item loop below reads Texte; Langue 1 picks the English column and any other
            ' value picks the French one.
            Texte = IIf(My.Settings.Langue = 1, "Texte_En", "Texte_FR")

            Dim NV As Integer = TableFormulaire.Tables.Count
            Dim NomTable As String = TableFormulaire.Tables(0).TableName

            For i = 0 To NV - 1
                ' Row 0 of each table is a header row that carries the tab caption in Name or Nom.
                NomTable = TableFormulaire.Tables(i).Rows(0).Item(IIf(My.Settings.Langue = 1, "Name", "Nom")).ToString

                ' Une page d'onglet
                Dim tbp = New TabPage()
                tbp.Name = "TabPage" & i
                tbp.Text = NomTable
                ' Un list view
                Dim lv = New ListView()
                With lv
                    .Name = "ListView" & i
                    .View = View.Details
                    .Columns.Add("Colonne" & i)
                    .HeaderStyle = ColumnHeaderStyle.None
                    .LabelWrap = False
                    .MultiSelect = False
                    .Dock = DockStyle.Fill
                End With
                AddHandler lv.DoubleClick, AddressOf ListView_DoubleClick
                AddHandler lv.KeyPress, AddressOf ListView_KeyPress
                ' On ajoute le lv dans l'onglet
                tbp.Controls.Add(lv)
                ' On ajoute l'onglet dans le TabControl
                TabControl1.TabPages.Add(tbp)
                ' On remplis le listview de ses items
                With TableFormulaire.Tables(i)
                    ' The loop starts at 1 because row 0 is the caption row, so a table with only
                    ' that row gives an empty tab.
                    For j = 1 To .Rows.Count - 1
                        Dim item As ListViewItem = New ListViewItem(.Rows(j).Item(Texte).ToString)
                        ' The item Name stores the code that ListView_DoubleClick uses to build
                        ' the PDF file name.
                        item.Name = .Rows(j).Item("Code").ToString
                        lv.Items.Add(item)
                    Next
                End With

                ' Sizes the single column, whose header is hidden, to fit its longest text.
                lv.AutoResizeColumn(0, ColumnHeaderAutoResizeStyle.ColumnContent)
            Next
        Else
            Texte = IIf(My.Settings.Langue = 1, _
                        "Please install the Forms Software to access to all the forms", _
                        "Veuillez installer le logiciel des Formulaires pour avoir accès aux formulaires")

            MsgBox(Texte, MsgBoxStyle.Critical, IIf(My.Settings.Langue = 0, "Erreur", "Error"))
        End If
    End Sub

    Private Sub ListView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim affiche As ListView = sender

        ' An empty selection means the click landed outside any item, so nothing is opened.
        If affiche.SelectedItems.Count = 0 Then Exit Sub
        Dim Nom As String = affiche.SelectedItems(0).Name
        Try
            Texte = IIf(My.Settings.Langue = 1, "EQC", "FQC")
            ' For example, English with code 12 gives Chemin\EQC12.pdf, and any other language
            ' gives Chemin\FQC12.pdf.
            Dim CheminFichier As String = Chemin & "\" & Texte & Nom & ".pdf"

            If File.Exists(CheminFichier) Then
                Process.Start(CheminFichier)
            Else
                Dim MsgNotExist As String = IIf(My.Settings.Langue = 1, "Cannot Find " & CheminFichier, CheminFichier & " est inexistant")
                Dim MsgTitle As String = IIf(My.Settings.Langue = 1, "Error", "Erreur")

                MessageBox.Show(MsgNotExist, MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            ' Any exception from Process.Start, such as having no application registered for PDF
            ' files, is reported as a missing PDF reader.
            MsgBox(IIf(My.Settings.Langue = 0, _
                       "Veuillez installer un lecteur PDF", _
                       "Please intall a PDF reader"), _
                   CType(MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, MsgBoxStyle), _
                   IIf(My.Settings.Langue = 0, "Erreur", "Error"))
        End Try

    End Sub

    Private Sub ListView_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' ChrW(13) is Enter, which reuses the double-click path on the current selection.
        If e.KeyChar = ChrW(13) Then
            ListView_DoubleClick(sender, e)
        End If
    End Sub
End Class
