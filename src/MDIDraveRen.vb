''' <summary>
''' MDI parent window whose toolbar buttons and menu items each open a child form, most of them
''' through FuncUtiles.loadForm with any constructor arguments the form takes. The two report items
''' instead build a FrmConsulta2Report themselves, make it a child of this window, set its date,
''' sector and function-name properties, and then show it. One menu item exports the fingerprint
''' rows returned by Clshuellas.LeerHuellas to files, using the connection from the shared Cls
''' field.
''' </summary>
Public Class MDIDraveRen
    ''' <summary>
    ''' Created along with the window; the export handler gets its database connection from this
    ''' object's getConn.
    ''' </summary>
    Public Cls As New ClsManPrincipal
    Private Sub AsistenciaToolStripButton_Click(sender As Object, e As EventArgs) Handles AsistenciaToolStripButton.Click
        FuncUtiles.loadForm(New FrmAsistencia(1))
    End Sub

    Private Sub InscripcionToolStripButton_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub PersonalToolStripButton_Click(sender As Object, e As EventArgs) Handles PersonalToolStripButton.Click
        FuncUtiles.loadForm(New DialogPersonal(0))
    End Sub

    Private Sub GenerarArchivosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GenerarArchivosToolStripMenuItem.Click
        Try
            Dim dtb As New DataTable
            dtb = Clshuellas.LeerHuellas(Cls.getConn)
            For Each DR As DataRow In dtb.Rows
                ' Each row becomes one file named from id_personal and dedo, for example 7 and 2
                ' give "7_2.wfp". The name is a relative path, so it resolves against the current
                ' working directory. Passing False replaces an existing file instead of appending
                ' to it.
                My.Computer.FileSystem.WriteAllBytes(DR("id_personal") & "_" & DR("dedo") & ".wfp", DR("huella"), False)
            Next
        Catch ex As Exception
            ' A failure on any row ends the loop, and files written before that point stay on
            ' disk.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub TipoDePersonalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TipoDePersonalToolStripMenuItem.Click
        FuncUtiles.loadForm(New FrmTipoPersonal)
    End Sub

    Private Sub CategoriasDePersonalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CategoriasDePersonalToolStripMenuItem.Click
        FuncUtiles.loadForm(New FrmCategoria)
    End Sub

    Private Sub SectoresToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SectoresToolStripMenuItem.Click
        FuncUtiles.loadForm(New FrmSector)
    End Sub

    Private Sub CargarHorariosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CargarHorariosToolStripMenuItem.Click
        FuncUtiles.loadForm(New FrmHorarios(0))
    End Sub

    Private Sub CalendarioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CalendarioToolStripMenuItem.Click
        FuncUtiles.loadForm(New FrmCalendario)
    End Sub

    Private Sub AsignarHorarioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AsignarHorarioToolStripMenuItem.Click
        FuncUtiles.loadForm(New FrmAsignarHorario)

    End Sub

    Private Sub CargarFeriadosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CargarFeriadosToolStripMenuItem.Click
        FuncUtiles.loadForm(New FrmFeriados)
    End Sub

    Private Sub AsignarFeriadosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AsignarFeriadosToolStripMenuItem.Click
        FuncUtiles.loadForm(New FrmAsignarFeriados)
    End Sub

    Private Sub AdministrarVacacionesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AdministrarVacacionesToolStripMenuItem.Click
        FuncUtiles.loadForm(New FrmVacaciones)
    End Sub

    Private Sub AdministrarAsistenciasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AdministrarAsistenciasToolStripMenuItem.Click
        FuncUtiles.loadForm(New FrmAdministrarAsistencia)
    End Sub

    Private Sub AsistenciaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AsistenciaToolStripMenuItem.Click
        ' Built here rather than through loadForm because its properties have to be set before
        ' Show is called.
        With New FrmConsulta2Report
            .MdiParent = Me
            .setFechas = 2
            .setSector = 1
            ' Only this name string differs from the AsistenciaXPersonal handler below, which sets
            ' the same dates and sector values.
            .setNombreFuncion = "Asistencias"
            .Show()
        End With
    End Sub

    Private Sub ProcesarAsistenciasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProcesarAsistenciasToolStripMenuItem.Click
        FuncUtiles.loadForm(New FrmProcesarAsistencia)
    End Sub

    Private Sub AsistenciaXPersonalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AsistenciaXPersonalToolStripMenuItem.Click
        With New FrmConsulta2Report
            .MdiParent = Me
            .setFechas = 2
            .setSector = 1
            .setNombreFuncion = "AsistenciasxPersonal"
            .Show()
        End With
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        FuncUtiles.loadForm(New FrmInscripcionSB1001U(52, 1))
    End Sub
End Class
