''' <summary>
''' Gestion de Personal: DialogPersonal and FrmPersonal.
''' </summary>
Public Class PersonalTests
    <Fact>
    Public Sub AltaModificacionBusquedaYSeleccion()
        ' Uses a new sector, category and personnel type. The random eight-digit dni lets a search
        ' by document find exactly one row.
        Dim idSector = Datos.Sector, idCategoria = Datos.Categoria, idTipo = Datos.TipoPersonal
        Dim nombre As String = Unico("JUAN PEREZ ")
        Dim dni As Integer = New Random().Next(10000000, 99999999)
        Dim dialogo As New DialogPersonal(0)
        Mostrar(dialogo)
        Using d As New Dialogos
            ' FrmPersonal opens from inside the Alta click, so its handler is registered first. It
            ' fills the fields, takes the next legajo, sets a 320x240 photo and saves through the
            ' private save button that Miembro reaches.
            d.Al(Of FrmPersonal)(Sub(f)
                                     f.NyaTextBox.Text = nombre
                                     f.DniTextBox.Text = dni
                                     f.SucursalTextBox.Text = "3"
                                     f.UltimoLegajoButton.PerformClick()
                                     f.SectorComboBox.SelectedValue = idSector
                                     f.CategoriaComboBox.SelectedValue = idCategoria
                                     f.TipoPersonalComboBox.SelectedValue = idTipo
                                     Miembro(Of PictureBox)(f, "FotoPictureBox").Image = New Bitmap(320, 240)
                                     Miembro(Of Button)(f, "guardarButton").PerformClick()
                                 End Sub)
            dialogo.AltaPersonalToolStripMenuItem.PerformClick()
        End Using
        Dim fila = Bd.Tabla("SELECT id_personal, legajo, id_sector, foto, fecha_egreso FROM personal WHERE nya=?p0", nombre).Rows(0)
        ' The next legajo is the highest legajo of sucursal 3, not counting this person, plus one.
        ' If the highest is 41 the new one is 42, and with no other rows IFNULL makes it 1.
        Assert.Equal(CInt(Bd.Escalar("SELECT IFNULL(MAX(legajo), 0) FROM personal WHERE sucursal=3 AND nya<>?p0", nombre)) + 1, CInt(fila("legajo")))
        Assert.Equal(idSector, CInt(fila("id_sector")))
        ' The photo must be stored, and the exit date must stay NULL because it was never set.
        Assert.False(IsDBNull(fila("foto")))
        Assert.True(IsDBNull(fila("fecha_egreso")))

        ' A search by document must return only this person.
        dialogo.DniToolStripTextBox.Text = dni
        dialogo.BuscarToolStripButton.PerformClick()
        Assert.Equal(nombre, dialogo.PersonalDataGridView.Rows(0).Cells(dialogo.nyaDataGridView.Name).Value)
        Assert.Equal(1, dialogo.PersonalDataGridView.RowCount)

        Dim foto As Image = Nothing
        Using d As New Dialogos
            d.Al(Of FrmPersonal)(Sub(f)
                                     ' The photo loaded into the edit form is kept so the test can
                                     ' check that it still measures 320x240.
                                     foto = Miembro(Of PictureBox)(f, "FotoPictureBox").Image
                                     f.TelefonoTextBox.Text = "4412345"
                                     Miembro(Of Button)(f, "guardarButton").PerformClick()
                                 End Sub)
            dialogo.PersonalDataGridView.Rows(0).Selected = True
            dialogo.ModificarPersonalToolStripMenuItem.PerformClick()
            ' The success check text is the only message allowed while editing.
            Assert.Empty(d.Mensajes.Where(Function(m) m <> DraveRen.My.Resources.Resources.TXT_EXITO_VERIF))
        End Using
        Assert.Equal(New Size(320, 240), foto.Size)
        Assert.Equal("4412345", Bd.Escalar("SELECT telefono FROM personal WHERE id_personal=?p0", fila("id_personal")))

        dialogo.DniToolStripTextBox.Text = ""
        ' Dropping the first five characters, "JUAN ", leaves the unique part of the name, which
        ' still matches only this person.
        dialogo.NombreToolStripTextBox.Text = nombre.Substring(5)
        dialogo.BuscarToolStripButton.PerformClick()
        Assert.Equal(1, dialogo.PersonalDataGridView.RowCount)
        dialogo.PersonalDataGridView.Rows(0).Selected = True
        ' Accepting the dialog hands back the selected person's document through Dni.
        dialogo.OK_Button.PerformClick()
        Assert.Equal(DialogResult.OK, dialogo.DialogResult)
        Assert.Equal(dni, dialogo.Dni)
    End Sub

    <Fact>
    Public Sub SinDocumentoNoSeGuarda()
        Dim antes = Bd.Escalar("SELECT COUNT(*) FROM personal")
        Dim f As New FrmPersonal
        Mostrar(f)
        Using d As New Dialogos
            f.NyaTextBox.Text = Unico("SIN DNI ")
            f.SucursalTextBox.Text = "1"
            f.LegajoTextBox.Text = "1"
            ' With no document, saving shows the general check message, marks DniTextBox and
            ' inserts no row.
            Miembro(Of Button)(f, "guardarButton").PerformClick()
            Assert.Equal({"Controle los datos ingresados."}, d.Mensajes)
        End Using
        Assert.Equal("Ingrese el Numero de Documento", f.ErrorProvider1.GetError(f.DniTextBox))
        Assert.Equal(antes, Bd.Escalar("SELECT COUNT(*) FROM personal"))
        f.Close()
    End Sub
End Class
