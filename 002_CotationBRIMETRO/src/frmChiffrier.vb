' Builds a spreadsheet view of DonneesIllust that shows only columns whose values sum to nonzero.
' LoadResultat first fills every column to total it, then rebuilds the Chiffrier_Menu table from
' those totals, taking each kept column's display name and format from Chiffrier_Nom.
' DeterminerColonne turns Chiffrier_Menu into the SELECT that fills the grid, and FaireMiseEnPage
' then formats each grid column from the same table. All queries share MenuManager.connection, and
' each step reads what the one before it wrote, so the order of calls matters.
Imports System.Data.SqlServerCe

Public Class frmChiffrier
    Private Sub frmChiffrier_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Activer la forme du menu lorsque la forme enfant est fermée
        frmMenu.Enabled = True

    End Sub

    Private Sub frmChiffrier_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Titre
        Me.Text = "Chiffrier"

        ' Charger les résultats 
        LoadResultat()

    End Sub

    Private Sub LoadResultat()

        ' Creer la structure pour le dataset
        DataGridView1.DataSource = Nothing

        Dim ds As New DataSet
        Dim da As SqlCeDataAdapter
        Dim cmd1, cmd3 As SqlCeCommand
        Dim i, y As Integer : y = 0
        Dim StrColonne, qry As String
        Dim reader As SqlCeDataReader

        ' This first fill loads every column only so their sums can be computed; it is never
        ' shown.
        qry = "SELECT * FROM DonneesIllust ORDER BY Age"
        da = New SqlCeDataAdapter(qry, MenuManager.connection)
        da.Fill(ds, "ChiffrierLigne1")

        ' Chiffrier_Menu is emptied so it holds only this load's columns; otherwise rows from
        ' earlier loads would add duplicate columns to the grid.
        cmd3 = New SqlCeCommand("DELETE FROM Chiffrier_Menu", MenuManager.connection)
        cmd3.ExecuteNonQuery()

        Dim dtbl As DataTable
        Dim total As Object
        dtbl = ds.Tables("ChiffrierLigne1")
        For i = 0 To dtbl.Columns.Count - 1
            ' A column is kept only if its values sum to a nonzero total, so an all-zero column is
            ' hidden, as is one whose values cancel out or that has no value (a null sum).
            total = dtbl.Compute("Sum(" & dtbl.Columns(i).ColumnName & ")", "")
            If Not IsDBNull(total) AndAlso CDec(total.ToString) <> 0 Then
                StrColonne = dtbl.Columns(i).ColumnName
                qry = "SELECT * FROM Chiffrier_Nom WHERE Nom_Colonne = @Nom_Colonne"
                cmd1 = New SqlCeCommand(qry, MenuManager.connection)
                cmd1.Parameters.Add(New SqlCeParameter("@Nom_Colonne", StrColonne))
                ' Each kept column needs a row in Chiffrier_Nom: its fields 1 and 4 give the
                ' display name and the format string.
                reader = cmd1.ExecuteReader
                reader.Read()
                UpdateChiffrierMenu(StrColonne, reader.GetString(1), y, reader.GetString(4))
                reader.Close()
                ' y counts the kept columns, so they get Indice 0, 1, 2… in DonneesIllust column
                ' order.
                y = y + 1
            End If
        Next

        da = New SqlCeDataAdapter(DeterminerColonne(), MenuManager.connection)
        da.Fill(ds, "Chiffrier")

        DataGridView1.DataSource = ds.Tables("Chiffrier")

        ' Faire mise en page
        FaireMiseEnPage()

    End Sub

    ''' <summary>
    ''' Indice is what later orders the columns in the generated SELECT.
    ''' </summary>
    Private Sub UpdateChiffrierMenu(ByVal Nom_Colonne As String, ByVal Nom_Menu As String, ByVal Indice As Integer, ByVal Style_Colonne As String)

        ' Sauvegarder la ligne dans la table Chiffrier_Menu
        Dim qry As String
        qry = "INSERT INTO Chiffrier_Menu (Nom_Colonne, Nom_Menu, Indice, Style_Colonne)" & _
              " VALUES (@Nom_Colonne, @Nom_Menu, @Indice, @Style_Colonne)"

        Dim cmd As New SqlCeCommand(qry, MenuManager.connection)
        Dim parameter As SqlCeParameter

        parameter = New SqlCeParameter("@Nom_Colonne", Nom_Colonne)
        cmd.Parameters.Add(parameter)

        parameter = New SqlCeParameter("@Nom_Menu", Nom_Menu)
        cmd.Parameters.Add(parameter)

        parameter = New SqlCeParameter("@Indice", Indice)
        cmd.Parameters.Add(parameter)

        parameter = New SqlCeParameter("@Style_Colonne", Style_Colonne)
        cmd.Parameters.Add(parameter)

        cmd.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Two rows (Age, Âge) and (Prime, Prime totale) give SELECT Age AS "Âge", Prime AS "Prime
    ''' totale" FROM DonneesIllust ORDER BY Age.
    ''' </summary>
    Private Function DeterminerColonne() As String

        Dim ds As New DataSet
        Dim da As SqlCeDataAdapter
        Dim qry As String
        Dim i As Integer

        qry = "SELECT * FROM Chiffrier_Menu ORDER BY Indice"
        da = New SqlCeDataAdapter(qry, MenuManager.connection)
        da.Fill(ds, "Chiffrier_Menu")

        qry = "SELECT"
        For i = 0 To ds.Tables("Chiffrier_Menu").Rows.Count - 1
            qry = qry & " " & ds.Tables("Chiffrier_Menu").Rows.Item(i).Item("Nom_Colonne").ToString & " AS '" & _
                  ds.Tables("Chiffrier_Menu").Rows.Item(i).Item("Nom_Menu").ToString & "',"
        Next

        ' Single quotes become double quotes so the aliases are quoted identifiers. Any apostrophe
        ' inside a display name is changed as well.
        qry = qry.Replace(Chr(39), Chr(34))
        ' Drops the comma left after the last column.
        qry = qry.Substring(0, qry.Length - 1)
        qry = qry & " FROM DonneesIllust ORDER BY Age"

        Return qry

    End Function

    Private Sub FaireMiseEnPage()

        Dim cmd2 As SqlCeCommand
        Dim reader2 As SqlCeDataReader
        Dim StrColonne2 As String
        Dim qry2 As String
        Dim i As Integer
        For i = 0 To DataGridView1.Columns.Count - 1
            ' The grid column's name is the alias from DeterminerColonne. It is therefore matched
            ' against Nom_Menu, not Nom_Colonne.
            StrColonne2 = Me.DataGridView1.Columns.Item(i).Name

            qry2 = "SELECT Style_Colonne FROM Chiffrier_Menu WHERE Nom_Menu = @Nom_Menu"
            cmd2 = New SqlCeCommand(qry2, MenuManager.connection)
            cmd2.Parameters.Add(New SqlCeParameter("@Nom_Menu", StrColonne2))
            reader2 = cmd2.ExecuteReader
            reader2.Read()

            ' Takes the format from the first row the reader returns for that display name.
            Me.DataGridView1.Columns.Item(i).DefaultCellStyle.Format = reader2.GetString(0)
            reader2.Close()
            Me.DataGridView1.Columns.Item(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            Me.DataGridView1.Columns.Item(i).SortMode = DataGridViewColumnSortMode.NotSortable
            ' Every column is right-aligned and unsortable, so rows always stay in Age order.
            Me.DataGridView1.Columns.Item(i).Frozen = False
        Next

    End Sub

End Class
