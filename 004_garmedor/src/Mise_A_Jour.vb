''' <summary>
''' Builds an update notice window whose title, size, three link labels, a list and a button are all
''' set at load time from the UpdateInfo entries placed in UpdateList. Load walks every entry, picks
''' the control by the entry's id, and either lays it out and shows it or hides it according to
''' Faire, taking the English fields when My.Settings.Langue is 1. Positions and sizes come from
''' "x;y" strings, and link ranges and targets come from the entry's link fields. The button's
''' target is kept in SiteWeb for its click. Following a link or pressing the button opens the
''' address only if it is http or https, then closes both this form and MenuApp, and every close of
''' this form enables MenuApp again.
''' </summary>
Public Class Mise_A_Jour

    ''' <summary>
    ''' Must be filled before the form loads, because Load reads it only once; the keys serve only
    ''' to reach each UpdateInfo, so entries are handled in whatever order the Hashtable yields.
    ''' </summary>
    Public UpdateList As New Hashtable
    ''' <summary>
    ''' Button target for the chosen language, set only in the "boutton" case of Load; the value
    ''' "vide" means the button opens nothing and only closes the windows.
    ''' </summary>
    Dim SiteWeb As String


    ''' <summary>
    ''' One handler serves all three link labels; the link data was stored by Links.Add in Load, and
    ''' an empty string (from "vide") fails EstAdresseWeb, so such a link just closes the windows.
    ''' </summary>
    Private Sub LinkLbl_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLbl2.LinkClicked, LinkLbl1.LinkClicked, LinkLbl3.LinkClicked

        e.Link.Visited = True
        Dim theDirectory As String = e.Link.LinkData
        ' Only absolute http or https addresses are handed to Process.Start, which opens them with
        ' the system's default handler.
        If EstAdresseWeb(theDirectory) Then System.Diagnostics.Process.Start(theDirectory)

        Me.TopMost = False

        Me.Close()
        ' Following any link ends the notice and also closes MenuApp, not just this form.
        MenuApp.Close()
    End Sub

    Private Sub Mise_A_Jour_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim Myenum As System.Collections.IEnumerator
        Dim Cle As String
        Dim ValeurPosition As String
        Dim UpdateAdd As UpdateInfo
        Dim i As Integer

        ' Reset then exactly Count calls to MoveNext visit each key once; the loop counter i is
        ' only a counter and never indexes the table.
        Myenum = UpdateList.Keys.GetEnumerator
        Myenum.Reset()
        ' Clearing first keeps links and list items from piling up if Load runs again on the same
        ' instance.
        Me.LinkLbl1.Links.Clear()
        Me.LinkLbl2.Links.Clear()
        Me.LinkLbl3.Links.Clear()
        Me.LBox1.Items.Clear()

        For i = 1 To UpdateList.Count
            Myenum.MoveNext()
            Cle = Myenum.Current
            UpdateAdd = DirectCast(UpdateList(Cle), UpdateInfo)
            Select Case UpdateAdd.id
                Case "frame"
                    If UpdateAdd.Faire = "TRUE" Then
                        ' Langue 1 picks every *En field; any other value picks the default
                        ' fields, and the same rule is used for every control below.
                        ValeurPosition = IIf(My.Settings.Langue = 1, UpdateAdd.SizeTexteEn.ToString, UpdateAdd.SizeTexte.ToString)

                        ' The "w;h" text is split at the first ";" and each part is converted to
                        ' an integer implicitly, e.g. "420;300" has ";" at index 3, giving
                        ' Substring(0, 3) = "420" and Substring(4, 7 - 3 - 1) = "300", so the size
                        ' becomes 420 by 300.
                        Me.Size = New Size(ValeurPosition.Substring(0, ValeurPosition.IndexOf(";")), ValeurPosition.Substring(ValeurPosition.IndexOf(";") + 1, ValeurPosition.Length - ValeurPosition.IndexOf(";") - 1))

                        ' When Faire is not "TRUE", the title and size stay as designed and the
                        ' else branch closes the form after it is shown.
                        Me.Text = IIf(My.Settings.Langue = 1, UpdateAdd.TexteEn, UpdateAdd.Texte)
                    Else
                        ' Hiding during Load would be undone by Show, so the window closes once
                        ' shown, and its FormClosed enables MenuApp again.
                        Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                    End If

                Case "texte1"
                    If UpdateAdd.Faire = "TRUE" Then

                        Me.LinkLbl1.Visible = True
                        Me.LinkLbl1.Text = IIf(My.Settings.Langue = 1, UpdateAdd.TexteEn, UpdateAdd.Texte)
                        ValeurPosition = IIf(My.Settings.Langue = 1, UpdateAdd.LocationTexteEn.ToString, UpdateAdd.LocationTexte.ToString)

                        ' The location uses the same "x;y" split as the size, e.g. "12;80" places
                        ' the label at x 12, y 80.
                        Me.LinkLbl1.Location = New Point(ValeurPosition.Substring(0, ValeurPosition.IndexOf(";")), ValeurPosition.Substring(ValeurPosition.IndexOf(";") + 1, ValeurPosition.Length - ValeurPosition.IndexOf(";") - 1))

                        ValeurPosition = IIf(My.Settings.Langue = 1, UpdateAdd.SizeTexteEn.ToString, UpdateAdd.SizeTexte.ToString)

                        Me.LinkLbl1.Size = New Size(ValeurPosition.Substring(0, ValeurPosition.IndexOf(";")), ValeurPosition.Substring(ValeurPosition.IndexOf(";") + 1, ValeurPosition.Length - ValeurPosition.IndexOf(";") - 1))

                        If My.Settings.Langue = 1 Then
                            ' A start of 0 means no link is added, so the label shows plain text;
                            ' otherwise the range starting at DebutLink and spanning LongueurLink
                            ' characters becomes clickable, with "vide" turned into empty link
                            ' data.
                            If Not CInt(UpdateAdd.DebutLinkEn.ToString) = 0 Then Me.LinkLbl1.Links.Add(UpdateAdd.DebutLinkEn.ToString, UpdateAdd.LongueurLinkEn.ToString, IIf(UpdateAdd.LinkTexteEn.ToString = "vide", "", UpdateAdd.LinkTexteEn.ToString))
                        Else
                            If Not CInt(UpdateAdd.DebutLink.ToString) = 0 Then Me.LinkLbl1.Links.Add(UpdateAdd.DebutLink.ToString, UpdateAdd.LongueurLink.ToString, IIf(UpdateAdd.LinkTexte.ToString = "vide", "", UpdateAdd.LinkTexte.ToString))
                        End If

                    Else
                        ' Hiding a label also leaves its Links empty, since they were cleared
                        ' before the loop.
                        Me.LinkLbl1.Visible = False
                    End If


                Case "texte2"
                    If UpdateAdd.Faire = "TRUE" Then
                        Me.LinkLbl2.Visible = True
                        Me.LinkLbl2.Text = IIf(My.Settings.Langue = 1, UpdateAdd.TexteEn, UpdateAdd.Texte)
                        ValeurPosition = IIf(My.Settings.Langue = 1, UpdateAdd.LocationTexteEn.ToString, UpdateAdd.LocationTexte.ToString)

                        Me.LinkLbl2.Location = New Point(ValeurPosition.Substring(0, ValeurPosition.IndexOf(";")), ValeurPosition.Substring(ValeurPosition.IndexOf(";") + 1, ValeurPosition.Length - ValeurPosition.IndexOf(";") - 1))

                        ValeurPosition = IIf(My.Settings.Langue = 1, UpdateAdd.SizeTexteEn.ToString, UpdateAdd.SizeTexte.ToString)

                        Me.LinkLbl2.Size = New Size(ValeurPosition.Substring(0, ValeurPosition.IndexOf(";")), ValeurPosition.Substring(ValeurPosition.IndexOf(";") + 1, ValeurPosition.Length - ValeurPosition.IndexOf(";") - 1))

                        If My.Settings.Langue = 1 Then
                            If Not CInt(UpdateAdd.DebutLinkEn.ToString) = 0 Then Me.LinkLbl2.Links.Add(UpdateAdd.DebutLinkEn.ToString, UpdateAdd.LongueurLinkEn.ToString, IIf(UpdateAdd.LinkTexteEn.ToString = "vide", "", UpdateAdd.LinkTexteEn.ToString))
                        Else
                            If Not CInt(UpdateAdd.DebutLink.ToString) = 0 Then Me.LinkLbl2.Links.Add(UpdateAdd.DebutLink.ToString, UpdateAdd.LongueurLink.ToString, IIf(UpdateAdd.LinkTexte.ToString = "vide", "", UpdateAdd.LinkTexte.ToString))
                        End If

                    Else
                        Me.LinkLbl2.Visible = False
                    End If

                Case "texte3"
                    If UpdateAdd.Faire = "TRUE" Then
                        Me.LinkLbl3.Visible = True
                        Me.LinkLbl3.Text = IIf(My.Settings.Langue = 1, UpdateAdd.TexteEn, UpdateAdd.Texte)
                        ValeurPosition = IIf(My.Settings.Langue = 1, UpdateAdd.LocationTexteEn.ToString, UpdateAdd.LocationTexte.ToString)

                        Me.LinkLbl3.Location = New Point(ValeurPosition.Substring(0, ValeurPosition.IndexOf(";")), ValeurPosition.Substring(ValeurPosition.IndexOf(";") + 1, ValeurPosition.Length - ValeurPosition.IndexOf(";") - 1))
                        ValeurPosition = IIf(My.Settings.Langue = 1, UpdateAdd.SizeTexteEn.ToString, UpdateAdd.SizeTexte.ToString)


                        Me.LinkLbl3.Size = New Size(ValeurPosition.Substring(0, ValeurPosition.IndexOf(";")), ValeurPosition.Substring(ValeurPosition.IndexOf(";") + 1, ValeurPosition.Length - ValeurPosition.IndexOf(";") - 1))

                        If My.Settings.Langue = 1 Then
                            If Not CInt(UpdateAdd.DebutLinkEn.ToString) = 0 Then Me.LinkLbl3.Links.Add(UpdateAdd.DebutLinkEn.ToString, UpdateAdd.LongueurLinkEn.ToString, IIf(UpdateAdd.LinkTexteEn.ToString = "vide", "", UpdateAdd.LinkTexteEn.ToString))
                        Else
                            If Not CInt(UpdateAdd.DebutLink.ToString) = 0 Then Me.LinkLbl3.Links.Add(UpdateAdd.DebutLink.ToString, UpdateAdd.LongueurLink.ToString, IIf(UpdateAdd.LinkTexte.ToString = "vide", "", UpdateAdd.LinkTexte.ToString))
                        End If

                    Else
                        Me.LinkLbl3.Visible = False
                    End If

                    '----------------------------------------------------------------------------------------
                    'split the string, item1#item2 and add to the items of listview
                Case "listbox1"
                    If UpdateAdd.Faire = "TRUE" Then
                        Me.LBox1.Visible = True

                        ValeurPosition = IIf(My.Settings.Langue = 1, UpdateAdd.TexteEn, UpdateAdd.Texte)

                        Dim l As ListViewItem
                        Dim compte As Integer
                        compte = 1
                        Do
                            ' The text must contain at least one "#". Each piece ending in "#"
                            ' becomes an item whose Name is its 1-based position, so "Alpha#Beta#"
                            ' gives Alpha (1) and Beta (2), and any text after the last "#" is not
                            ' added.
                            l = New ListViewItem(ValeurPosition.Substring(0, ValeurPosition.IndexOf("#")))
                            l.Name = compte
                            Me.LBox1.Items.Add(l)
                            ValeurPosition = ValeurPosition.Substring(ValeurPosition.IndexOf("#") + 1, ValeurPosition.Length - ValeurPosition.IndexOf("#") - 1)
                            compte = compte + 1
                        Loop Until (ValeurPosition.IndexOf("#") = (-1))

                        ' LBox1 is a ListView, so the first column is sized to its header width
                        ' after all items are in.
                        Me.LBox1.AutoResizeColumn(0, ColumnHeaderAutoResizeStyle.HeaderSize)

                        ValeurPosition = IIf(My.Settings.Langue = 1, UpdateAdd.LocationTexteEn.ToString, UpdateAdd.LocationTexte.ToString)

                        Me.LBox1.Location = New Point(ValeurPosition.Substring(0, ValeurPosition.IndexOf(";")), ValeurPosition.Substring(ValeurPosition.IndexOf(";") + 1, ValeurPosition.Length - ValeurPosition.IndexOf(";") - 1))

                        ValeurPosition = IIf(My.Settings.Langue = 1, UpdateAdd.SizeTexteEn.ToString, UpdateAdd.SizeTexte.ToString)

                        Me.LBox1.Size = New Size(ValeurPosition.Substring(0, ValeurPosition.IndexOf(";")), ValeurPosition.Substring(ValeurPosition.IndexOf(";") + 1, ValeurPosition.Length - ValeurPosition.IndexOf(";") - 1))

                    Else
                        Me.LBox1.Visible = False
                    End If

                Case "boutton"
                    If UpdateAdd.Faire = "TRUE" Then
                        Me.cmd1.Visible = True
                        Me.cmd1.Text = IIf(My.Settings.Langue = 1, UpdateAdd.TexteEn, UpdateAdd.Texte)
                        ' The stored target is checked only when the button is clicked, not here.
                        Me.SiteWeb = (IIf(My.Settings.Langue = 1, UpdateAdd.LinkTexteEn, UpdateAdd.LinkTexte))
                        ValeurPosition = IIf(My.Settings.Langue = 1, UpdateAdd.LocationTexteEn.ToString, UpdateAdd.LocationTexte.ToString)

                        Me.cmd1.Location = New Point(ValeurPosition.Substring(0, ValeurPosition.IndexOf(";")), ValeurPosition.Substring(ValeurPosition.IndexOf(";") + 1, ValeurPosition.Length - ValeurPosition.IndexOf(";") - 1))

                        ValeurPosition = IIf(My.Settings.Langue = 1, UpdateAdd.SizeTexteEn.ToString, UpdateAdd.SizeTexte.ToString)

                        Me.cmd1.Size = New Size(ValeurPosition.Substring(0, ValeurPosition.IndexOf(";")), ValeurPosition.Substring(ValeurPosition.IndexOf(";") + 1, ValeurPosition.Length - ValeurPosition.IndexOf(";") - 1))

                    Else
                        Me.cmd1.Visible = False
                    End If
            End Select
        Next i

    End Sub

    Private Sub cmd1_Click(sender As System.Object, e As System.EventArgs) Handles cmd1.Click
        ' "vide" and anything that is not an absolute http or https address open nothing, but both
        ' windows still close.
        If Not Me.SiteWeb = "vide" AndAlso EstAdresseWeb(SiteWeb) Then System.Diagnostics.Process.Start(SiteWeb)
        Me.Close()
        MenuApp.Close()
    End Sub


    Private Sub Mise_A_Jour_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Runs on every close of this form, including the link, the button, the window's own close
        ' box and the deferred close from Load, so MenuApp is enabled again in each case.
        MenuApp.Enabled = True
    End Sub

    Private Shared Function EstAdresseWeb(ByVal adresse As String) As Boolean
        Dim adresseUri As System.Uri = Nothing
        ' True only when the text parses as an absolute URI whose scheme is http or https;
        ' relative paths, file paths and other schemes give False.
        Return System.Uri.TryCreate(adresse, System.UriKind.Absolute, adresseUri) AndAlso _
            (adresseUri.Scheme = System.Uri.UriSchemeHttp OrElse adresseUri.Scheme = System.Uri.UriSchemeHttps)
    End Function
End Class
