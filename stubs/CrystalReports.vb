' Stand-in for the Crystal Reports engine and viewer (a renderer, not rebuilt here): only the
' members FrmConsulta2Report and its designer use. ReportDocument records the report's name, its
' data and its parameters, and needs no .rpt file; CrystalReportViewer shows the parameters and
' a grid of the data source's rows.
Namespace CrystalDecisions.CrystalReports.Engine
    Public Class ReportDocument
        Public ReadOnly Property FileName As String
        Public ReadOnly Property DataSource As Object
        Public ReadOnly Property Parameters As New Dictionary(Of String, Object)

        Public Sub Load(filename As String)
            _FileName = filename
        End Sub

        Public Sub SetDataSource(dataSource As Object)
            _DataSource = dataSource
        End Sub

        Public Sub SetParameterValue(name As String, value As Object)
            Parameters(name) = value
        End Sub

        ' The stand-in holds no engine job or temporary file, so closing releases nothing.
        Public Sub Close()
        End Sub

        Public Sub Dispose()
        End Sub
    End Class
End Namespace

Namespace CrystalDecisions.Windows.Forms
    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly _parametros As New Label With {.Dock = DockStyle.Top, .AutoSize = True}
        Private ReadOnly _grilla As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}
        Private _reportSource As Object

        Public Property ActiveViewIndex As Integer
        Public Property DisplayGroupTree As Boolean
        Public Property SelectionFormula As String
        Public Property ViewTimeSelectionFormula As String

        Public Sub New()
            Controls.Add(_grilla)
            Controls.Add(_parametros)
        End Sub

        Public Property ReportSource As Object
            Get
                Return _reportSource
            End Get
            Set(value As Object)
                _reportSource = value
                Dim reporte = TryCast(value, CrystalReports.Engine.ReportDocument)
                If reporte Is Nothing Then Return
                _parametros.Text = reporte.FileName.Split("\"c, "/"c).Last & "  " &
                    String.Join("  ", reporte.Parameters.Select(Function(p) p.Key & ": " & Convert.ToString(p.Value)))
                _grilla.DataSource = reporte.DataSource
            End Set
        End Property
    End Class
End Namespace
