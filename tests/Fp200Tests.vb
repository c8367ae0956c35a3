Imports Recursos = DraveRen.My.Resources.Resources

''' <summary>
''' The FP200 reader: enrolment, clock-in/out and the template files.
''' </summary>
Public Class Fp200Tests
    Public Sub New()
        ' Each test gets an empty working directory, since xUnit builds the class again for every
        ' test and the template files are written relative to it.
        Sensor.DirectorioNuevo()
    End Sub

    Private Function PersonaEnrolada(idSector As Integer, dedo As String) As Integer
        Dim id As Integer = Datos.Persona(idSector)
        ' Stores the template the reader makes from the content dedo, with quality 65.
        Bd.Ejecutar("INSERT INTO huellas (id_personal, dedo, mano, huella, quality) VALUES (?p0, 'PULGAR', 'DERECHO', ?p1, 65)", id, Sensor.Plantilla(dedo))
        Return id
    End Function

    <Fact>
    Public Sub InscripcionDeCadaDedo()
        ' A sector of the reader type that this class works with.
        Dim idSector = Datos.Sector("FP200")
        Dim id As Integer = Datos.Persona(idSector, Datos.Categoria, Datos.TipoPersonal)
        Dim dialogo As New DialogPersonal(0)
        Mostrar(dialogo)
        dialogo.NombreToolStripTextBox.Text = Bd.Escalar("SELECT nya FROM personal WHERE id_personal=?p0", id)
        dialogo.BuscarToolStripButton.PerformClick()
        dialogo.PersonalDataGridView.Rows(0).Selected = True
        ' Ten fingers, one for each radio button from RadioFinger1 to RadioFinger10.
        For dedo As Integer = 1 To 10
            Dim radio As String = "RadioFinger" & dedo
            Sensor.Dedo("dedo " & dedo)
            Using d As New Dialogos
                d.Al(Of Inscripcion)(Sub(f)
                                         ' OnClick is protected, so it is invoked by reflection to
                                         ' click the picture; Cancelar then closes the window.
                                         GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.Picture1, {EventArgs.Empty})
                                         f.CancelarButton.PerformClick()
                                     End Sub)
                d.Al(Of DatosPersonales)(Sub(f)
                                             Miembro(Of RadioButton)(f, radio).Checked = True
                                             f.OK_Button.PerformClick()
                                         End Sub)
                dialogo.InscripcionToolStripMenuItem.PerformClick()
                ' The action inside the loop shows exactly one message, and it starts with the
                ' success text.
                Assert.StartsWith(Recursos.ALTA_EXITOSA, d.Mensajes.Single)
            End Using
            ' The file is named id_finger.wfp in the working directory and holds the same template
            ' the reader makes from that finger's content.
            Assert.Equal(Sensor.Plantilla("dedo " & dedo), IO.File.ReadAllBytes(id & "_" & dedo & ".wfp"))
        Next
        ' n is dedo when mano+0 equals 1; otherwise five is added. The next assert therefore needs
        ' each finger from 1 to 10 stored once.
        Dim huellas = Bd.Tabla("SELECT dedo + IF(mano+0=1,0,5) AS n, huella FROM huellas WHERE id_personal=?p0 ORDER BY n", id)
        Assert.Equal(Enumerable.Range(1, 10), huellas.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("n"))))
        ' Row 9 has the highest n, which is the tenth finger.
        Assert.Equal(Sensor.Plantilla("dedo 10"), huellas.Rows(9)("huella"))
        dialogo.Close()
    End Sub

    <Fact>
    Public Sub EntradaYSalidaConLaHuella()
        Dim idSector = Datos.Sector("FP200")
        Dim id = PersonaEnrolada(idSector, "dedo de A")
        Dim f As New FrmAsistencia(idSector)
        Mostrar(f)
        Using d As New Dialogos
            Sensor.Dedo("dedo de A")
            f.EntradaButton.PerformClick()
            Assert.True(IsDBNull(Bd.Escalar("SELECT fechahora_e FROM horario WHERE id_personal=?p0", id)))
            ' The label shows the name of the person who was identified.
            Assert.Equal(Bd.Escalar("SELECT nya FROM personal WHERE id_personal=?p0", id), f.RegistroLabel.Text)

            f.SalidaButton.PerformClick()
            Assert.False(IsDBNull(Bd.Escalar("SELECT fechahora_e FROM horario WHERE id_personal=?p0", id)))
            ' Two messages so far: one for the entry and one for the exit.
            Assert.Equal(2, d.Mensajes.Count)

            ' An exit needs an open entry.
            f.SalidaButton.PerformClick()
            Assert.Contains("SALIDA sin haber marcado", d.Mensajes.Last)

            ' A finger nobody enrolled identifies nobody.
            Sensor.Dedo("dedo de B")
            f.EntradaButton.PerformClick()
            ' The unknown finger shows the identification-failure text and adds no record for the
            ' enrolled person.
            Assert.Equal(Recursos.TXT_IDENTIF_FALLO, f.lblStatus.Text)
            Assert.Equal(1L, Bd.Escalar("SELECT COUNT(*) FROM horario WHERE id_personal=?p0", id))
        End Using
        ' Cerrar keeps the reader's image settings for the next start.
        f.Slider1.Value = f.Slider1.Value + 1
        Using d As New Dialogos
            ' Closing shows no message.
            f.btnCerrar.PerformClick()
            Assert.Empty(d.Mensajes)
        End Using
        ' Reload reads the saved settings back, so the assert sees what btnCerrar stored.
        DraveRen.My.Settings.Reload()
        Assert.Equal(f.Slider1.Value, DraveRen.My.Settings.Brillo)
        Assert.Equal("localhost", DraveRen.My.Settings.DbDomain)
    End Sub

    <Fact>
    Public Sub ListaDeInscriptosRecorreCadaArchivoYVuelveAEmpezar()
        Dim nada As String = "", dedo As Byte, plantilla(160) As Byte
        ' Drains whatever listing is already under way, so that the next pass starts from its
        ' beginning.
        While GetUserList(nada, dedo, bFinger, bQuality, plantilla(0), 0) = 0
        End While
        IO.File.WriteAllBytes("12_3.wfp", {1, 2, 3})
        IO.File.WriteAllBytes("40_10.wfp", {4})
        ' otro.wfp does not follow the id_finger name, and the expected lists leave it out.
        IO.File.WriteAllBytes("otro.wfp", {9})
        Dim vueltas As New List(Of String)
        For vuelta As Integer = 1 To 2
            ' Each pass uses a buffer of 22 spaces for the user id that GetUserList returns.
            Dim usuario As String = New String(" "c, 22), vistos As New List(Of String)
            While GetUserList(usuario, dedo, bFinger, bQuality, plantilla(0), 0) = 0
                vistos.Add(usuario & "/" & dedo & "/" & plantilla(0))
            End While
            vueltas.Add(String.Join(",", vistos.OrderBy(Function(v) v)))
        Next
        ' Both passes list the same two files, so the listing starts over after it reports its
        ' end.
        Assert.Equal({"12/3/1,40/10/4", "12/3/1,40/10/4"}, vueltas)
    End Sub

    <Fact>
    Public Sub ActualizarArchivoDeHuellasEscribeLasDelSector()
        Dim idSector = Datos.Sector("FP200")
        Dim id = PersonaEnrolada(idSector, "dedo de C")
        ' A second template for a left index finger; the file checked below for it has finger
        ' number 7.
        Bd.Ejecutar("INSERT INTO huellas (id_personal, dedo, mano, huella, quality) VALUES (?p0, 'INDICE', 'IZQUIERDO', ?p1, 65)", id, New Byte() {7, 7})
        ' A person in another sector, whose file must not be written.
        Dim otro = PersonaEnrolada(Datos.Sector("FP200"), "dedo de D")
        ' The main window works on the sector stored in settings.
        DraveRen.My.Settings.IdSector = idSector
        Dim principal As New MDIDraveRen
        Mostrar(principal)
        principal.GenerarArchivosToolStripMenuItem.PerformClick()
        principal.Close()
        Assert.Equal(Sensor.Plantilla("dedo de C"), IO.File.ReadAllBytes(id & "_1.wfp"))
        Assert.Equal(New Byte() {7, 7}, IO.File.ReadAllBytes(id & "_7.wfp"))
        ' Only people of the chosen sector get a file.
        Assert.False(IO.File.Exists(otro & "_1.wfp"))
    End Sub
End Class
