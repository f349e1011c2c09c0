' Stand-in for DataDynamics ActiveReports, a commercial report renderer: the members that the quote
' calculator's reports call. Run binds each data row to the text boxes, raises the report's and the
' sections' events, runs the sub-reports and lays the visible texts into pages; PdfExport writes
' those pages as a PDF of text, and Document.Print sends their text to standard output, as this
' machine has no printer. Layout is plain: one line of text per line of a control, no images.
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.IO
Imports System.Text
Imports System.Data.SqlServerCe
Imports System.Text.RegularExpressions

Namespace DDCssLib
    Public Class StyleSheetRule
        Public Sub New(text As String, name As String, Optional parent As String = Nothing)
        End Sub
    End Class
End Namespace

Namespace DataDynamics.ActiveReports.Document

    Public Enum PageOrientation
        Portrait
    End Enum

    ''' <summary>A text placed on a page, in inches from the top left corner of the paper.</summary>
    Public Class PageText
        Public X, Y, Size As Single
        Public Text As String
    End Class

    Public Class Page
        Public ReadOnly Texts As New List(Of PageText)
    End Class

    Public Class Printer
        Public Property PrinterName As String
        Public Property PaperKind As Drawing.Printing.PaperKind
        Public Property PaperSize As Drawing.Printing.PaperSize
    End Class

    Public Class Document
        Implements IDisposable

        Public ReadOnly Pages As New List(Of Page)
        Public ReadOnly Property Printer As New Printer
        Public PaperWidth As Single = 8.5F
        Public PaperHeight As Single = 11.0F

        ''' <summary>No printer here: the pages' texts go to standard output, page by page.</summary>
        Public Sub Print(showPrintDialog As Boolean, showProgressDialog As Boolean)
            ' Both arguments are ignored here, so no print or progress dialog ever appears,
            ' whereas the library's Print shows those dialogs when they are True.
            For i = 0 To Pages.Count - 1
                Console.WriteLine("--- Page {0} / {1} ---", i + 1, Pages.Count)
                For Each t In Pages(i).Texts.OrderBy(Function(p) p.Y).ThenBy(Function(p) p.X)
                    Console.WriteLine(t.Text)
                Next
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace

Namespace DataDynamics.ActiveReports

    Public Enum GroupKeepTogether
        FirstDetail
        All
    End Enum

    Public Enum RepeatStyle
        OnPage
        All
    End Enum

    Public Enum ShapeType
        RoundRect
    End Enum

    Public MustInherit Class ARControl
        Implements ISupportInitialize

        Public Property Name As String
        Public Property Left As Single
        Public Property Top As Single
        Public Property Width As Single
        Public Property Height As Single
        Public Property Visible As Boolean = True
        Public Property BackColor As Color

        Public Property Location As PointF
            Get
                Return New PointF(Left, Top)
            End Get
            Set(value As PointF)
                Left = value.X : Top = value.Y
            End Set
        End Property

        Public Property Size As SizeF
            Get
                Return New SizeF(Width, Height)
            End Get
            Set(value As SizeF)
                Width = value.Width : Height = value.Height
            End Set
        End Property

        ''' <summary>The texts this control shows, one a line; none for shapes and pictures.</summary>
        Friend Overridable Function Texte(report As ActiveReport) As String
            Return Nothing
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class Label
        Inherits ARControl
        Public Property Text As String = ""
        Public Property Style As String
        Public Property HyperLink As String
        Public Property LineSpacing As Single
        Public Property MultiLine As Boolean = True

        Friend Overrides Function Texte(report As ActiveReport) As String
            Return Text
        End Function
    End Class

    Public Class TextBox
        Inherits Label
        Public Property DataField As String
        Public Property OutputFormat As String
    End Class

    ''' <summary>Page number, page count and run date, as {PageNumber}, {PageCount} and {RunDateTime:format}.</summary>
    Public Class ReportInfo
        Inherits ARControl
        Public Property FormatString As String
        Public Property Style As String

        Friend Overrides Function Texte(report As ActiveReport) As String
            Return FormatString
        End Function
    End Class

    Public Class Picture
        Inherits ARControl
        Public Property Image As Image
        Public Property ImageData As Stream
        Public Property LineColor As Color
    End Class

    Public Class Shape
        Inherits ARControl
        Public Property Style As ShapeType
        Public Property RoundingRadius As Single
    End Class

    Public Class Line
        Inherits ARControl
        Public Property X1 As Single
        Public Property X2 As Single
        Public Property Y1 As Single
        Public Property Y2 As Single
        Public Property LineWeight As Single
    End Class

    Public Class SubReport
        Inherits ARControl
        Implements IDisposable
        Public Property Report As ActiveReport
        Public Property CanGrow As Boolean = True
        Public Property CanShrink As Boolean

        Public Sub Dispose() Implements IDisposable.Dispose
            Report = Nothing
        End Sub
    End Class

    Public Class ControlCollection
        Inherits List(Of ARControl)

        Public Overloads Sub AddRange(controls As ARControl())
            MyBase.AddRange(controls)
        End Sub
    End Class

    Public MustInherit Class Section
        Public Property Name As String
        Public Property Height As Single
        Public Property Visible As Boolean = True
        Public Property CanGrow As Boolean = True
        Public Property CanShrink As Boolean
        Public ReadOnly Property Controls As New ControlCollection
        Public Event Format As EventHandler

        Friend Sub RaiseFormat()
            RaiseEvent Format(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class ReportHeader
        Inherits Section
    End Class

    Public Class ReportFooter
        Inherits Section
    End Class

    Public Class PageHeader
        Inherits Section
    End Class

    Public Class PageFooter
        Inherits Section
    End Class

    Public Class GroupHeader
        Inherits Section
        Public Property GroupKeepTogether As GroupKeepTogether
        Public Property RepeatStyle As RepeatStyle
    End Class

    Public Class GroupFooter
        Inherits Section
    End Class

    Public Class Detail
        Inherits Section
        Public Property ColumnSpacing As Single
    End Class

    Public Class SectionCollection
        Inherits List(Of Section)

        Default Public Overloads ReadOnly Property Item(name As String) As Section
            Get
                Return Find(Function(s) s.Name = name)
            End Get
        End Property
    End Class

    Public Class Margins
        Public Property Top As Single = 1
        Public Property Bottom As Single = 1
        Public Property Left As Single = 1
        Public Property Right As Single = 1
    End Class

    Public Class PageSettings
        Public ReadOnly Property Margins As New Margins
        Public Property Orientation As Document.PageOrientation
        Public Property PaperHeight As Single = 11
        Public Property PaperWidth As Single = 8.5F
    End Class

    Public Class StyleSheet
        Inherits List(Of DDCssLib.StyleSheetRule)
    End Class

    ''' <summary>A section laid out with its texts, in inches from the top of the band.</summary>
    Friend Class Band
        Public Height As Single
        Public ReadOnly Texts As New List(Of Document.PageText)
    End Class

    Public Class ActiveReport
        Inherits Component
        Implements ISupportInitialize

        Public ReadOnly Property Document As New Document.Document
        Public ReadOnly Property Sections As New SectionCollection
        Public ReadOnly Property PageSettings As New PageSettings
        Public ReadOnly Property StyleSheet As New StyleSheet
        Public Property DataSource As Object
        Public Property MasterReport As Boolean
        Public Property PrintWidth As Single
        Public Property ScriptLanguage As String

        Public Event ReportStart As EventHandler
        Public Event ReportEnd As EventHandler

        ''' <summary>Runs the report into its document's pages.</summary>
        Public Sub Run(Optional syncDocument As Boolean = False)
            Document.Pages.Clear()
            Dim bands = Mettre()
            Dim pageHeader = Sections.OfType(Of PageHeader).FirstOrDefault(Function(s) s.Visible)
            Dim pageFooter = Sections.OfType(Of PageFooter).FirstOrDefault(Function(s) s.Visible)
            Dim haut = PageSettings.Margins.Top
            Dim bas = PageSettings.PaperHeight - PageSettings.Margins.Bottom - If(pageFooter Is Nothing, 0, pageFooter.Height)
            Dim y = bas
            Dim page As Document.Page = Nothing
            For Each b In bands
                If page Is Nothing OrElse (y + b.Height > bas AndAlso y > haut + If(pageHeader Is Nothing, 0, pageHeader.Height)) Then
                    page = New Document.Page
                    Document.Pages.Add(page)
                    y = haut
                    If pageHeader IsNot Nothing Then y += Poser(page, Bande(pageHeader), y)
                End If
                y += Poser(page, b, y)
            Next
            Dim lancement = Date.Now
            For i = 0 To Document.Pages.Count - 1
                If pageFooter IsNot Nothing Then Poser(Document.Pages(i), Bande(pageFooter), bas)
                For Each t In Document.Pages(i).Texts
                    t.Text = Regex.Replace(t.Text.Replace("{PageNumber}", (i + 1).ToString).Replace("{PageCount}", Document.Pages.Count.ToString),
                                           "\{RunDateTime:([^}]*)\}", Function(m) lancement.ToString(m.Groups(1).Value))
                Next
            Next
            Document.PaperWidth = PageSettings.PaperWidth
            Document.PaperHeight = PageSettings.PaperHeight
        End Sub

        Private Function Poser(page As Document.Page, b As Band, y As Single) As Single
            For Each t In b.Texts
                page.Texts.Add(New Document.PageText With {.X = t.X + PageSettings.Margins.Left, .Y = t.Y + y, .Size = t.Size, .Text = t.Text})
            Next
            Return b.Height
        End Function

        ''' <summary>
        ''' Raises ReportStart, then lays out the report header, the group header, one detail per data
        ''' row (each sub-report's bands following the band that holds it), the group footer and the
        ''' report footer, then raises ReportEnd.
        ''' </summary>
        Friend Function Mettre() As List(Of Band)
            RaiseEvent ReportStart(Me, EventArgs.Empty)
            Dim bands As New List(Of Band)
            Dim lignes As List(Of DataRow) = Lire()
            For Each s In Sections.Where(Function(x) Not TypeOf x Is PageHeader AndAlso Not TypeOf x Is PageFooter)
                If TypeOf s Is Detail Then
                    For Each ligne In lignes
                        For Each tb In s.Controls.OfType(Of TextBox).Where(Function(c) Not String.IsNullOrEmpty(c.DataField))
                            Dim valeur = If(ligne Is Nothing OrElse Not ligne.Table.Columns.Contains(tb.DataField), Nothing, ligne(tb.DataField))
                            tb.Text = If(TypeOf valeur Is IFormattable AndAlso Not String.IsNullOrEmpty(tb.OutputFormat), CType(valeur, IFormattable).ToString(tb.OutputFormat, Nothing), Convert.ToString(valeur))
                        Next
                        Ajouter(bands, s)
                    Next
                Else
                    Ajouter(bands, s)
                End If
            Next
            RaiseEvent ReportEnd(Me, EventArgs.Empty)
            Return bands
        End Function

        Private Sub Ajouter(bands As List(Of Band), s As Section)
            s.RaiseFormat()
            If Not s.Visible Then Return
            Dim sousRapports = s.Controls.OfType(Of SubReport).Where(Function(c) c.Visible AndAlso c.Report IsNot Nothing).ToList()
            Dim b = Bande(s)
            ' The CanGrow and CanShrink settings of sections and sub-reports are never read here.
            ' A section that holds a visible sub-report is cut to 0.2 inch below the top of its
            ' last text line. Every other section keeps its set Height however many lines it
            ' holds. In the library, sections and sub-reports grow or shrink with their content
            ' when those settings allow.
            If sousRapports.Count > 0 Then b.Height = If(b.Texts.Count = 0, 0, b.Texts.Max(Function(t) t.Y) + 0.2F)
            bands.Add(b)
            For Each sr In sousRapports
                bands.AddRange(sr.Report.Mettre())
            Next
        End Sub

        Private Function Bande(s As Section) As Band
            Dim b As New Band With {.Height = s.Height}
            For Each c In s.Controls.Where(Function(x) x.Visible)
                Dim texte = c.Texte(Me)
                If String.IsNullOrEmpty(texte) Then Continue For
                Dim lignes = texte.Replace(vbCrLf, vbLf).Split(ChrW(10))
                For i = 0 To lignes.Length - 1
                    ' Every line gets size 8 and sits 0.17 inch below the one before it. Style,
                    ' control width and word wrapping are ignored, whereas the library lays text
                    ' out in the font and box that the control's Style and size give.
                    b.Texts.Add(New Document.PageText With {.X = c.Left, .Y = c.Top + i * 0.17F, .Size = 8, .Text = lignes(i)})
                Next
            Next
            Return b
        End Function

        ''' <summary>The data rows, or a single pass with no row when the report has no query.</summary>
        Private Function Lire() As List(Of DataRow)
            Dim source = TryCast(DataSource, DataSources.OleDBDataSource)
            If source Is Nothing OrElse String.IsNullOrEmpty(source.SQL) Then Return New List(Of DataRow) From {Nothing}
            Dim donnees As New DataSet
            ' The library opens data through the OLE DB provider named in the connection string.
            ' This stub drops the Provider entry and queries through SqlCeConnection instead. A
            ' DataSource that is not an OleDBDataSource, or that has no SQL, gives a single pass
            ' with no row.
            Using connexion As New SqlCeConnection(Regex.Replace(source.ConnectionString, "Provider=[^;]*;\s*", ""))
                connexion.Open()
                Call New SqlCeDataAdapter(source.SQL, connexion).Fill(donnees, "Donnees")
            End Using
            Return donnees.Tables(0).Rows.Cast(Of DataRow).ToList()
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DataDynamics.ActiveReports.DataSources
    Public Class OleDBDataSource
        Public Property ConnectionString As String
        Public Property SQL As String
    End Class
End Namespace

Namespace DataDynamics.ActiveReports.Viewer
    ''' <summary>Holds a report's document; it is never shown.</summary>
    Public Class Viewer
        Public Property Document As Document.Document
    End Class
End Namespace

Namespace DataDynamics.ActiveReports.Export.Pdf

    Public Enum ImageQuality
        Highest
    End Enum

    ''' <summary>Writes a document's pages as a PDF of text in Helvetica (WinAnsi encoding).</summary>
    Public Class PdfExport
        ''' <summary>
        ''' Export reads none of these four settings, unlike the library's PdfExport, which applies
        ''' them to image quality, image resolution, font embedding and metafile conversion.
        ''' </summary>
        Public Property ImageQuality As ImageQuality
        Public Property ImageResolution As Integer
        Public Property NeverEmbedFonts As String
        Public Property ConvertMetaToPng As Boolean

        Public Sub Export(document As Document.Document, filePath As String)
            Dim ansi = Encoding.GetEncoding(1252)
            Dim objets As New List(Of Byte())
            Dim n = document.Pages.Count
            Dim kids = String.Join(" ", Enumerable.Range(0, n).Select(Function(i) (4 + 2 * i).ToString & " 0 R"))
            objets.Add(ansi.GetBytes("<< /Type /Catalog /Pages 2 0 R >>"))
            objets.Add(ansi.GetBytes(String.Format("<< /Type /Pages /Kids [{0}] /Count {1} >>", kids, n)))
            objets.Add(ansi.GetBytes("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>"))
            Dim inv = Globalization.CultureInfo.InvariantCulture
            For i = 0 To n - 1
                Dim contenu As New StringBuilder
                For Each t In document.Pages(i).Texts
                    Dim echappe = t.Text.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)")
                    contenu.AppendFormat(inv, "BT /F1 {0} Tf {1:0.##} {2:0.##} Td ({3}) Tj ET" & vbLf, t.Size, t.X * 72, (document.PaperHeight - t.Y) * 72 - t.Size, echappe)
                Next
                Dim flux = ansi.GetBytes(contenu.ToString)
                objets.Add(ansi.GetBytes(String.Format(inv, "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 {0} {1}] /Resources << /Font << /F1 3 0 R >> >> /Contents {2} 0 R >>", document.PaperWidth * 72, document.PaperHeight * 72, 5 + 2 * i)))
                objets.Add(ansi.GetBytes("<< /Length " & flux.Length & " >>" & vbLf & "stream" & vbLf).Concat(flux).Concat(ansi.GetBytes("endstream")).ToArray())
            Next
            Using sortie As New FileStream(filePath, FileMode.Create)
                Dim ecrire = Sub(b As Byte()) sortie.Write(b, 0, b.Length)
                ecrire(ansi.GetBytes("%PDF-1.4" & vbLf))
                Dim positions As New List(Of Long)
                For i = 0 To objets.Count - 1
                    positions.Add(sortie.Position)
                    ecrire(ansi.GetBytes((i + 1) & " 0 obj" & vbLf))
                    ecrire(objets(i))
                    ecrire(ansi.GetBytes(vbLf & "endobj" & vbLf))
                Next
                Dim xref = sortie.Position
                Dim table As New StringBuilder("xref" & vbLf & "0 " & (objets.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
                For Each p In positions
                    table.Append(p.ToString("0000000000") & " 00000 n " & vbLf)
                Next
                table.Append("trailer" & vbLf & "<< /Size " & (objets.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
                ecrire(ansi.GetBytes(table.ToString))
            End Using
        End Sub
    End Class
End Namespace
