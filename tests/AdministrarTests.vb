Imports Recursos = DraveRen.My.Resources.Resources

''' <summary>
''' Tipo de Personal, Categorias and Sectores: add, search and modify through their windows.
''' </summary>
Public Class AdministrarTests
    ''' <summary>
    ''' Adds a row, finds it by part of its text and modifies it from the full list; answers the
    ''' row's id.
    ''' </summary>
    Private Function AltaBusquedaYModificacion(f As Form, tabla As String, id As String, texto As String) As Integer
        ' The filter below drops the first six characters of this name. The search therefore
        ' matches by part of the text, and the count of one holds only while no other row contains
        ' that part.
        Dim nombre As String = Unico("ADMINISTRATIVO")
        ' The helper looks up every control under these names, the grid's
        ' tipopersonalDataGridView1 included. Each form passed in must own members under exactly
        ' these names.
        Dim descripcion = Miembro(Of TextBox)(f, "descripcionTextBox1")
        Dim filtro = Miembro(Of ToolStripTextBox)(f, "descripcionToolStripTextBox1")
        Dim buscar = Miembro(Of ToolStripButton)(f, "buscarToolStripButton1")
        Dim guardar = Miembro(Of ToolStripButton)(f, "guardarToolStripButton5")
        Dim grilla = Miembro(Of DataGridView)(f, "tipopersonalDataGridView1")
        Using d As New Dialogos
            f.Show()
            Miembro(Of ToolStripButton)(f, "agregarToolStripButton1").PerformClick()
            descripcion.Text = nombre
            guardar.PerformClick()
            ' After the first save, exactly one message is expected: the success one.
            Assert.Equal({Recursos.ALTA_EXITOSA}, d.Mensajes)
            ' The new id is found by the text just saved. Table and column names go into the SQL
            ' text directly, and only the name is passed as a parameter.
            Dim nuevo As Integer = Bd.Escalar($"SELECT {id} FROM {tabla} WHERE {texto}=?p0", nombre)

            filtro.Text = nombre.Substring(6)
            buscar.PerformClick()
            Assert.Equal(1, grilla.RowCount)

            ' The edit starts from the row as the full list shows it.
            filtro.Text = ""
            buscar.PerformClick()
            ' The row whose first cell holds the new id gets its second cell made current, so that
            ' Modificar edits that row.
            grilla.CurrentCell = grilla.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = nuevo).Cells(1)
            Miembro(Of ToolStripButton)(f, "modificarToolStripButton2").PerformClick()
            guardar.PerformClick()
            ' Only the last message is checked, since the earlier success message is still in
            ' d.Mensajes.
            Assert.Equal(Recursos.MODIFICACION_EXITOSA, d.Mensajes.Last)
            ' The save is made without changes, so the stored text must still be the original
            ' name.
            Assert.Equal(nombre, Bd.Escalar($"SELECT {texto} FROM {tabla} WHERE {id}=?p0", nuevo))
            f.Close()
            Return nuevo
        End Using
    End Function

    <Fact>
    Public Sub TipoDePersonal()
        AltaBusquedaYModificacion(New FrmTipoPersonal, "tipo_personal", "id_tipo_personal", "descripcion")
    End Sub

    <Fact>
    Public Sub Categorias()
        AltaBusquedaYModificacion(New FrmCategoria, "categoria", "id_categoria", "descripcion")
    End Sub

    <Fact>
    Public Sub Sectores()
        ' The sector table keeps its text in nombre, not in descripcion.
        AltaBusquedaYModificacion(New FrmSector, "sector", "id_sector", "nombre")
    End Sub

    <Fact>
    Public Sub SinDescripcionNoSeGuarda()
        Dim f As New FrmCategoria
        Dim antes = Bd.Escalar("SELECT COUNT(*) FROM categoria")
        Mostrar(f)
        f.agregarToolStripButton1.PerformClick()
        f.guardarToolStripButton5.PerformClick()
        ' Saving with an empty description must leave the error on the text box and add no row to
        ' the table.
        Assert.Equal("Ingrese la descripcion", f.ErrorProvider1.GetError(f.descripcionTextBox1))
        Assert.Equal(antes, Bd.Escalar("SELECT COUNT(*) FROM categoria"))
        f.Close()
    End Sub

    <Fact>
    Public Sub ElSelectorDeSectoresDevuelveElElegido()
        Dim nombre As String = Unico("GUARDIA")
        ' The test takes the value Bd.Ejecutar returns as the new sector's id; the final check
        ' compares against it.
        Dim id As Integer = Bd.Ejecutar("INSERT INTO sector (nombre) VALUES (?p0)", nombre)
        Dim reporte As New FrmConsulta2Report With {.setSector = 1}
        Mostrar(reporte)
        Using d As New Dialogos
            ' When FrmSelSectores opens, this handler filters by the new name, selects the first
            ' row and accepts.
            d.Al(Of FrmSelSectores)(Sub(s)
                                        s.descripcionToolStripTextBox1.Text = nombre
                                        s.buscarToolStripButton1.PerformClick()
                                        s.sectoresDataGridView1.Rows(0).Selected = True
                                        s.aceptarButton2.PerformClick()
                                    End Sub)
            ' This click opens the selector, and its choice must appear in IdSector1.
            DirectCast(reporte.Controls("SelSector1"), Button).PerformClick()
        End Using
        Assert.Equal(CStr(id), reporte.Controls("IdSector1").Text)
        reporte.Close()
    End Sub
End Class
