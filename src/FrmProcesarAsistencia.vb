''' <summary>
''' Runs attendance processing over a chosen date range. The process button copies both picker dates
''' into the shared ClsManProceso instance, runs its fixed calculation and then its variable one on
''' the same progress bar, and then resets the form. Loading resets the dates and fills the sector
''' and category lists from that same instance.
''' </summary>
Public Class FrmProcesarAsistencia
    Dim cls As New ClsManProceso
    Private Sub FrmProcesarAsistencia_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub ProcesarButton_Click(sender As Object, e As EventArgs) Handles ProcesarButton.Click
        With cls
            .FechaD = FechaDDateTimePicker.Value
            .FechaH = FechaHDateTimePicker.Value

            EstadoLabel.Text = "Procesando Asistencias Fijas"
            ' Both dates are set above before either calculation runs.
            .calcularAsistenciasFijos(ProgressBar)


            EstadoLabel.Text = "Procesando Asistencias Variables"
            .calcularAsistenciasVariables(ProgressBar)

            MessageBox.Show("Proceso Terminado!!", "Proceso", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Limpiar()

        End With
    End Sub
    Private Sub Limpiar()
        EstadoLabel.Text = ""
        ' DateSerial rolls over out-of-range parts, so on 15 March this gives 1 February to the
        ' last day of February, and in January month 0 becomes the previous December.
        FechaDDateTimePicker.Value = DateSerial(cls.FechaHoy.Year, cls.FechaHoy.Month - 1, 1)
        FechaHDateTimePicker.Value = DateSerial(cls.FechaHoy.Year, cls.FechaHoy.Month, 0)
        ProgressBar.Value = 0
        FechaDDateTimePicker.MaxDate = DateSerial(cls.FechaHoy.Year, cls.FechaHoy.Month, 0)
        FechaHDateTimePicker.MaxDate = DateSerial(cls.FechaHoy.Year, cls.FechaHoy.Month, 0)
    End Sub
    Private Sub FrmProcesarAsistencia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Limpiar()
        With SectorComboBox
            .ValueMember = "id_sector"
            .DisplayMember = "nombre"
            .DataSource = cls.FillBySectores()
        End With
        With CategoriaComboBox
            .ValueMember = "id_categoria"
            .DisplayMember = "descripcion"
            .DataSource = cls.FillByCategorias()
        End With
        ' Set after DataSource so the saved sector can match a bound row.
        SectorComboBox.SelectedValue = My.Settings.IdSector
        If My.Settings.local = False Then
            SectorComboBox.Enabled = False
        End If
    End Sub
    Private Sub CerrarButton_Click(sender As Object, e As EventArgs) Handles CerrarButton.Click
        Me.Close()
    End Sub

End Class
