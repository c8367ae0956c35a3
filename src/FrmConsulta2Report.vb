' Builds a Windows Forms dialog whose input rows are created at runtime, then shows a Crystal
' Reports attendance report from the values entered. Callers set NombreFuncion and the count
' properties, and each setter appends label, textbox, button or date picker rows at the running
' X,Y cursor, so rows appear in the order the properties are set. Controls are named with a prefix
' plus an index, such as Fecha1, IdSector1 or DniPersonal1. The lookup buttons and the report
' routines find values only through those names. Accept dispatches on NombreFuncion to a routine
' that queries ClsRptAsistencia, loads an .rpt file and hands it to the viewer in place of the
' previous document.
Imports CrystalDecisions.CrystalReports.Engine

Public Class FrmConsulta2Report
    Private NombreFuncion, CDnis As String
    ''' <summary>
    ''' X and Y form the layout cursor: every Agr method places its controls at (X,Y) and moves Y
    ''' down by 25 per line, so rows stack vertically.
    ''' </summary>
    Private CSelRecibo, CFechas, CCuenta, CSocio, CSucursal, CNumero, CMedicamento, CProducto, CCasaDoc, CProveedor, X, Y As Integer
    Private CImporte As Decimal
    ''' <summary>
    ''' These fields hold only the most recently created button and textbox; events are wired per
    ''' instance with AddHandler, not through these fields.
    ''' </summary>
    Private WithEvents Bto As Button
    Private WithEvents CtrlTexto As TextBox
    Private CtrlCombo As ComboBox
    Private Cls As ClsManPrincipal = New ClsManPrincipal

    Property setNombreFuncion() As String
        Get
            Return NombreFuncion
        End Get
        Set(value As String)
            NombreFuncion = value
        End Set
    End Property

    ''' <summary>
    ''' Default property indexed by label text: form("Importe") = 3 stores 3 and adds one label and
    ''' textbox row captioned with the index string, whose textbox is named Importe3, because the
    ''' assigned value becomes the row number.
    ''' </summary>
    Default Public Property setImporte(Lba As String) As Integer
        Get
            Return CImporte
        End Get
        Set(value As Integer)
            CImporte = value
            AgrImporte(CImporte, Lba)
        End Set
    End Property

    Public Property setNumero() As Integer
        Get
            Return CNumero
        End Get
        Set(value As Integer)
            CNumero = value
            ' Adds rows numbered 1 to value; zero or a negative value adds none but is still
            ' stored.
            For i As Int16 = 1 To value
                AgrNumero(i)
            Next
        End Set
    End Property

    Property setPersonal() As Integer
        Get
            Return CSocio
        End Get
        Set(value As Integer)
            CSocio = value
            For i As Int16 = 1 To value
                AgrPersonal(i)
            Next
        End Set
    End Property

    Property setFechas() As Integer
        Get
            Return CFechas
        End Get
        Set(value As Integer)
            CFechas = value
            Dim str As String
            For i As Int32 = 1 To value
                ' With value 2, row 1 is captioned Desde and row 2 Hasta; with value 1, the single
                ' row gets the prompt text, and AgrFecha relies on the word "Ingrese" in it to
                ' default that picker to today.
                If value > 1 And i = 1 Then
                    str = "Desde"
                ElseIf value > 1 And i = 2 Then
                    str = "Hasta"
                Else
                    str = "Ingrese o seleccione una fecha"
                End If
                AgrFecha(i, str)
            Next
        End Set
    End Property

    Property setSector() As Integer
        Get
            Return CSucursal
        End Get
        Set(value As Integer)
            CSucursal = value
            For i As Int16 = 1 To value
                AgrSector(i)
            Next
        End Set
    End Property

    ''' <summary>
    ''' Each personal row uses two lines of 25 px: a caption, then a textbox with a lookup button
    ''' 120 px to its right on the same line. The button name carries the index that Button_Click
    ''' uses to find the textbox.
    ''' </summary>
    Private Sub AgrPersonal(Nro As Int16)
        Dim lba As New Label

        lba.Location = New System.Drawing.Point(X, Y)
        Y += 25
        lba.Size = New System.Drawing.Size(100, 20)
        lba.Name = "Titulo" & Nro
        lba.Text = "Ingrese DNI o seleccione un Personal"
        lba.AutoSize = True
        Me.Controls.Add(lba)

        'TextBox
        CtrlTexto = New TextBox
        CtrlTexto.Location = New System.Drawing.Point(X, Y)
        CtrlTexto.Name = "DniPersonal" & Nro
        CtrlTexto.Size = New System.Drawing.Size(104, 20)

        Me.Controls.Add(CtrlTexto)
        AddHandler CtrlTexto.KeyPress, AddressOf Textbox_KeyPress

        'Boton
        Bto = New Button
        Bto.Location = New System.Drawing.Point(X + 120, Y)
        Bto.Name = "SelPersonal" & Nro
        Bto.Text = ""
        Bto.Image = My.Resources.arrow_right
        Bto.Size = New System.Drawing.Size(70, 20)

        Me.Controls.Add(Bto)
        AddHandler Bto.Click, AddressOf Button_Click

        Y += 25
    End Sub

    ''' <summary>
    ''' The amount textbox uses Textbox_KeyPress2, which passes False to contDecimal where the other
    ''' textboxes pass True.
    ''' </summary>
    Private Sub AgrImporte(Nro As Int16, Lba As String)
        Dim lba2 As New Label
        lba2.Location = New System.Drawing.Point(X, Y)
        Y += 25
        lba2.Size = New System.Drawing.Size(100, 20)
        lba2.Name = "Titulo" & Nro
        lba2.Text = Lba
        lba2.AutoSize = True
        Me.Controls.Add(lba2)

        'TextBox
        CtrlTexto = New TextBox
        CtrlTexto.Location = New System.Drawing.Point(X, Y)
        CtrlTexto.Name = "Importe" & Nro
        CtrlTexto.Size = New System.Drawing.Size(104, 20)

        Me.Controls.Add(CtrlTexto)
        AddHandler CtrlTexto.KeyPress, AddressOf Textbox_KeyPress2

        Y += 25
    End Sub

    Private Sub AgrNumero(Nro As Int16)
        Dim lba1 As New Label
        lba1.Location = New System.Drawing.Point(X, Y)
        Y += 25
        lba1.Size = New System.Drawing.Size(100, 20)
        lba1.Name = "Titulo" & Nro
        lba1.Text = "Ingrese el numero de OP INT"
        lba1.AutoSize = True
        Me.Controls.Add(lba1)

        'TextBox
        CtrlTexto = New TextBox
        CtrlTexto.Location = New System.Drawing.Point(X, Y)
        CtrlTexto.Name = "Numero" & Nro
        CtrlTexto.Size = New System.Drawing.Size(104, 20)

        Me.Controls.Add(CtrlTexto)
        AddHandler CtrlTexto.KeyPress, AddressOf Textbox_KeyPress

        Y += 25
    End Sub

    Private Sub AgrSector(Nro As Int16)
        Dim lba1 As New Label
        lba1.Location = New System.Drawing.Point(X, Y)
        Y += 25

        lba1.Size = New System.Drawing.Size(100, 20)
        lba1.Name = "Titulo" & Nro
        lba1.Text = "Seleccione un Sector"
        lba1.AutoSize = True
        Me.Controls.Add(lba1)

        'TextBox
        CtrlTexto = New TextBox
        CtrlTexto.Location = New System.Drawing.Point(X, Y)
        CtrlTexto.Name = "IdSector" & Nro
        CtrlTexto.Size = New System.Drawing.Size(104, 20)
        ' Prefilled with the saved sector id, so the report uses the configured sector unless the
        ' user changes it.
        CtrlTexto.Text = My.Settings.IdSector
        Me.Controls.Add(CtrlTexto)
        AddHandler CtrlTexto.KeyPress, AddressOf Textbox_KeyPress

        'Boton
        Bto = New Button
        Bto.Location = New System.Drawing.Point(X + 120, Y)
        Bto.Name = "SelSector" & Nro
        Bto.Text = ""
        Bto.Image = My.Resources.arrow_right
        Bto.Size = New System.Drawing.Size(70, 20)

        Me.Controls.Add(Bto)
        AddHandler Bto.Click, AddressOf Button_Click

        Y += 25
    End Sub

    Private Sub Button_Click(sender As Object, e As EventArgs)
        ' Like with # matches exactly one digit, so only indexes 1 to 9 respond. Remove(0, 11)
        ' strips the 11 characters of "SelPersonal": "SelPersonal2" leaves "2", and the chosen DNI
        ' goes into DniPersonal2.
        If CType(sender, Button).Name Like "SelPersonal#" Then
            Using d As New DialogPersonal(0)
                If d.ShowDialog = DialogResult.OK Then
                    Dim NrCtrl As Int16 = CType(sender, Button).Name.Remove(0, 11)
                    CargaControl("DniPersonal", NrCtrl, d.Dni)
                End If
            End Using
        ElseIf CType(sender, Button).Name Like "SelSector#" Then
            Using d As New FrmSelSectores
                If d.ShowDialog = DialogResult.OK Then
                    ' "SelSector" is 9 characters, so "SelSector1" yields 1 and the chosen id is
                    ' written into IdSector1.
                    Dim NrCtrl As Int16 = CType(sender, Button).Name.Remove(0, 9)
                    CargaControl("IdSector", NrCtrl, d.idsector)
                End If
            End Using
        End If

    End Sub

    Private Sub Textbox_KeyPress2(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.KeyChar = FuncUtiles.contDecimal(sender, e.KeyChar, False)
    End Sub

    ''' <summary>
    ''' Enter selects the whole text so the next keystroke replaces it; every key is then passed
    ''' through FuncUtiles.contDecimal, whose returned character replaces the typed one.
    ''' </summary>
    Private Sub Textbox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Enter) Then
            sender.SelectAll()
        End If
        e.KeyChar = FuncUtiles.contDecimal(sender, e.KeyChar, True)
    End Sub

    ''' <summary>
    ''' Builds the target name by concatenation ("IdSector" and 1 give "IdSector1") and sets Text on
    ''' each matching control; only direct children of the form are searched.
    ''' </summary>
    Private Sub CargaControl(Nombre As String, Nro As Int16, Valor As String)
        For Each Ctrl As Control In Me.Controls
            If Ctrl.Name = Nombre & Nro Then Ctrl.Text = Valor
        Next
    End Sub

    Private Sub AgrFecha(Nro As Int16, Lba As String)
        Dim lba1 As New Label
        Dim pctbox As PictureBox
        Dim DateTimePicker1 As DateTimePicker
        lba1.Location = New System.Drawing.Point(X, Y)
        Y += 25

        lba1.Size = New System.Drawing.Size(100, 20)
        lba1.Name = "Titulo" & Nro
        lba1.Text = Lba
        lba1.AutoSize = True
        Me.Controls.Add(lba1)

        pctbox = New Windows.Forms.PictureBox
        CType(pctbox, System.ComponentModel.ISupportInitialize).BeginInit()
        pctbox.Image = My.Resources.cal
        ' The calendar icon sits 110 px right of the picker and 2 px higher, so it lines up beside
        ' the 104 px wide picker.
        pctbox.Location = New System.Drawing.Point(110 + X, Y - 2)
        pctbox.Name = "PictureBox" & Nro
        pctbox.Size = New System.Drawing.Size(21, 21)
        pctbox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Controls.Add(pctbox)

        DateTimePicker1 = New DateTimePicker
        DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        DateTimePicker1.Location = New System.Drawing.Point(X, Y)
        DateTimePicker1.Name = "Fecha" & Nro
        DateTimePicker1.Size = New System.Drawing.Size(104, 20)

        ' Defaults: row 1 with the prompt caption gets today; row 1 otherwise gets day 1 of the
        ' current month; any later row gets DateSerial with next month and day 0, which rolls back
        ' to the last day of the current month (month 13 day 0 resolves to the last day of month
        ' 12).
        If Nro = 1 Then
            If Lba.Contains("Ingrese") Then
                DateTimePicker1.Value = Now.Date
            Else
                DateTimePicker1.Value = DateSerial(Year(Now), Month(Now), 1)
            End If
        Else
            DateTimePicker1.Value = DateSerial(Year(Now), Month(Now) + 1, 0)
        End If
        Y += 25
        Me.Controls.Add(DateTimePicker1)
    End Sub

    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' The first generated row starts at x 10, y 30; the setters called afterwards advance Y
        ' from here.
        X = 10
        Y = 30
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
    End Sub

    Private Sub FrmConsulta2Report_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Grows the form by the height the generated rows used: a Desde/Hasta pair moves Y from 30
        ' to 130, adding 110 px. Rows must therefore be added before the form loads. When the form
        ' has a parent, it is centred within it, and any error while centring is ignored.
        Me.Height = Me.Height + (Y - 20)
        Try
            If Me.Parent IsNot Nothing Then
                Me.Left = (Me.Parent.Width / 2) - (Me.Width / 2)
                Me.Top = (Me.Parent.Height / 2) - (Me.Height / 2)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub FrmConsulta2Report_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' After a report runs, the focused textbox has its text reselected for quick re-entry. Any
    ''' exception, such as non-numeric sector text, is shown with its message instead of ending the
    ''' program.
    ''' </summary>
    Private Sub btoAceptar_Click(sender As Object, e As EventArgs) Handles btoAceptar.Click
        Try
            Call SeleccionarFun()
            For Each ctrl As Control In Me.Controls
                If ctrl.Focused And TypeOf (ctrl) Is TextBox Then
                    CType(ctrl, TextBox).SelectAll()
                    Exit For
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("Ocurrió un error, Por favor verifique los datos ingresados" & Chr(13) & "Detalle: " & ex.Message, "Atencion", MessageBoxButtons.OK)
        End Try

    End Sub

    Private Sub SeleccionarFun()
        ' The name must match one of these two strings exactly, including case.
        Select Case NombreFuncion
            Case "Asistencias" : Call Asistencias()
            Case "AsistenciasxPersonal" : Call AsistenciasxPersonal()
            Case Else
                MessageBox.Show("No se encontró el reporte especificado", "Atencion", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Select
    End Sub


    Private Sub btoCancelar_Click(sender As Object, e As EventArgs) Handles btoCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Detaches the current document from the viewer before closing and disposing it. It runs only
    ''' once a new report has data, so a query with no rows leaves the previous report on screen. It
    ''' also runs when the form closes.
    ''' </summary>
    Private Sub LiberarReporte()
        Dim anterior As ReportDocument = TryCast(CrystalReportViewer1.ReportSource, ReportDocument)
        If anterior IsNot Nothing Then
            CrystalReportViewer1.ReportSource = Nothing
            anterior.Close()
            anterior.Dispose()
        End If
    End Sub

    Private Sub FrmConsulta2Report_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        LiberarReporte()
    End Sub

    Sub Asistencias()
        Dim fecha1 As Date, fecha2 As Date
        ' Starts from the saved sector; the IdSector1 text overrides it by implicit conversion,
        ' which throws on non-numeric text. If Fecha1 or Fecha2 does not exist, that date keeps
        ' the Date default value.
        Dim idsector As Integer = My.Settings.IdSector
        For Each ctrl As Control In Me.Controls
            If ctrl.Name = "Fecha1" Then
                fecha1 = CType(ctrl, DateTimePicker).Value
            ElseIf ctrl.Name = "Fecha2" Then
                fecha2 = CType(ctrl, DateTimePicker).Value
            ElseIf ctrl.Name = "IdSector1" Then
                idsector = CType(ctrl, TextBox).Text
            End If
        Next

        Dim report As New ReportDocument

        ' The report file is looked up in a rpts folder under the application directory; the
        ' backslash in the literal is fixed.
        report.Load(My.Application.Info.DirectoryPath & IO.Path.DirectorySeparatorChar & "rpts\RptAsistencia.rpt")

        Dim daass As DataTable = New DataTable

        ' The DataTable returned by the query is bound directly as the report's data source.
        daass = ClsRptAsistencia.FillByAsistencia(idsector, fecha1, fecha2, Cls.getConn)

        ' The date parameters are set after the data source; with no rows, the unused document is
        ' disposed and the viewer keeps its current report.
        If daass.Rows.Count > 0 Then
            report.SetDataSource(daass)
            report.SetParameterValue("fecha1", fecha1)
            report.SetParameterValue("fecha2", fecha2)
            LiberarReporte()
            CrystalReportViewer1.ReportSource = report
        Else
            report.Close()
            report.Dispose()
            MessageBox.Show("No se encontraron resultados en el periodo seleccionado", "Atencion", MessageBoxButtons.OK)
        End If

    End Sub

    ''' <summary>
    ''' Reads the same inputs as Asistencias, but maps each query row into a Clshorario object and
    ''' binds the resulting list instead of the raw table.
    ''' </summary>
    Sub AsistenciasxPersonal()
        Dim fecha1 As Date, fecha2 As Date
        Dim idsector As Integer = My.Settings.IdSector
        For Each ctrl As Control In Me.Controls
            If ctrl.Name = "Fecha1" Then
                fecha1 = CType(ctrl, DateTimePicker).Value
            ElseIf ctrl.Name = "Fecha2" Then
                fecha2 = CType(ctrl, DateTimePicker).Value
            ElseIf ctrl.Name = "IdSector1" Then
                idsector = CType(ctrl, TextBox).Text
            End If
        Next

        'Rellena una lista de fillsAsistencias
        Dim lst As New List(Of Clshorario)

        For Each it As DataRow In ClsRptAsistencia.FillByAsistencia(idsector, fecha1, fecha2, Cls.getConn).Rows
            Dim tr As New Clshorario
            With tr
                ' Nullable columns are checked against DBNull and left at the object's defaults
                ' when null. Values are parsed from their text form, so Date, TimeSpan and Boolean
                ' parsing depend on how the column converts to a string.
                If Not it.Item("fechahora_i") Is DBNull.Value Then
                    .fechahora_i = Date.Parse(it.Item("fechahora_i").ToString)
                End If

                If Not it.Item("fechahora_e") Is DBNull.Value Then
                    .fechahora_e = Date.Parse(it.Item("fechahora_e").ToString)

                End If
                If Not it.Item("asistencia") Is DBNull.Value Then
                    .Asistencia = CBool(it.Item("asistencia").ToString)
                End If

                If Not it.Item("horas_extras") Is DBNull.Value Then
                    .horas_extras = TimeSpan.Parse(it.Item("horas_extras").ToString)
                End If
                ' id_personal, nya, nombre, descripcion, legajo, sucursal, hstr and sechsex are
                ' read without a DBNull check, so a null in any of them raises an exception that
                ' ends in the Accept handler's message box.
                .id_personal = it.Item("id_personal")

                If Not it.Item("tardanza") Is DBNull.Value Then
                    .Tardanza = TimeSpan.Parse(it.Item("tardanza").ToString)
                End If
                .Nya = it.Item("nya")
                .Nombre = it.Item("nombre")
                .Descripcion = it.Item("descripcion")
                .Legajo = it.Item("legajo")
                .Sucursal = it.Item("sucursal")
                If Not it.Item("observaciones") Is DBNull.Value Then
                    .observaciones = it.Item("observaciones")
                End If
                ' hstr must be text TimeSpan.Parse accepts, such as "08:30:00".
                .Hstr = TimeSpan.Parse(it.Item("hstr").ToString)
                .Sechsex = it.Item("sechsex")
                If Not it.Item("sectardanza") Is DBNull.Value Then
                    .Sectardanza = it.Item("sectardanza")
                End If
                If Not it.Item("secHsTr") Is DBNull.Value Then
                    .SecHsTr = it.Item("secHsTr")
                End If
            End With
            lst.Add(tr)
        Next

        Dim report As New ReportDocument

        report.Load(My.Application.Info.DirectoryPath & IO.Path.DirectorySeparatorChar & "rpts\RptAsistenciaxPersonal.rpt")

        ' The list has one entry per query row, so an empty result shows the no-results message
        ' and the current report stays in the viewer.
        If lst.Count > 0 Then
            report.SetDataSource(lst)
            report.SetParameterValue("fecha1", fecha1)
            report.SetParameterValue("fecha2", fecha2)
            LiberarReporte()
            CrystalReportViewer1.ReportSource = report
        Else
            report.Close()
            report.Dispose()
            MessageBox.Show("No se encontraron resultados en el periodo seleccionado", "Atencion", MessageBoxButtons.OK)
        End If
    End Sub
End Class
