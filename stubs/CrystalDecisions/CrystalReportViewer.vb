' Stand-in for the Crystal Reports runtime (CrystalDecisions.Windows.Forms): a viewer that shows
' its report as plain text lines, one page, in a read-only text box that fills it.
Imports CrystalDecisions.CrystalReports.Engine

Namespace Windows.Forms

    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly reportText As New TextBox With {.Multiline = True, .ReadOnly = True, .WordWrap = False, .TabStop = False,
                                                         .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill}

        Private _reportSource As Object

        Public Sub New()
            Me.Controls.Add(Me.reportText)
        End Sub

        Public Property ActiveViewIndex() As Integer

        ''' <summary>
        ''' The report shown. It is drawn again whenever SetDataSource binds new data to it.
        ''' </summary>
        Public Property ReportSource() As Object
            Get
                Return Me._reportSource
            End Get
            Set(ByVal value As Object)
                Me._reportSource = value
                Dim report As ReportDocument = TryCast(value, ReportDocument)
                If report IsNot Nothing Then
                    AddHandler report.DataSourceChanged, AddressOf Me.ShowReport
                End If
                Me.ShowReport(Me, EventArgs.Empty)
            End Set
        End Property

        Private Sub ShowReport(ByVal sender As Object, ByVal e As EventArgs)
            Dim report As ReportDocument = TryCast(Me._reportSource, ReportDocument)
            Me.reportText.Lines = If(report Is Nothing, New String() {}, report.TextLines().ToArray())
        End Sub

    End Class

End Namespace
