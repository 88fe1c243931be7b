' Stand-in for the Crystal Reports viewer control (CrystalDecisions.Windows.Forms): it shows the
' report's plain text rendering, and its toolbar's Print button prints it to the printer stand-in's default printer.
Imports System.Drawing
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly page As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both,
            .Dock = DockStyle.Fill, .Font = New Font(FontFamily.GenericMonospace, 9)}
        Private source As Object

        Private ReadOnly toolbar As New ToolStrip With {.Dock = DockStyle.Top}

        Public Sub New()
            toolbar.Items.Add("Print", Nothing, Sub() PrintReport())
            Controls.Add(page)
            Controls.Add(toolbar)
        End Sub

        Public Property ActiveViewIndex As Integer
        Public Property DisplayBackgroundEdge As Boolean
        Public Property DisplayGroupTree As Boolean
        Public Property ShowCloseButton As Boolean
        Public Property ShowGroupTreeButton As Boolean
        Public Property ShowRefreshButton As Boolean
        Public Property SelectionFormula As String
        Public Property ViewTimeSelectionFormula As String

        Public Property ReportSource As Object
            Get
                Return source
            End Get
            Set(value As Object)
                source = value
                ShowReport()
            End Set
        End Property

        ' Redraws the rendering; the stand-in has one size only.
        Public Sub Zoom(zoomLevel As Integer)
            ShowReport()
        End Sub

        ' An empty viewer prints nothing.
        Public Overridable Sub PrintReport()
            If source IsNot Nothing Then Printers.PrintJob("", CType(source, ReportDocument).Render())
        End Sub

        Private Sub ShowReport()
            page.Text = If(source Is Nothing, "", CType(source, ReportDocument).Render())
        End Sub
    End Class

End Namespace
