Imports AxSFEStandardLib

''' <summary>
''' The SB1001U reader: enrolment into the sector's reader database, and clock-in/out from it.
''' </summary>
Public Class Sb1001uTests
    ''' <summary>
    ''' Sets the finger number and keeps the DedoIntermitente scope open only around the enroll
    ''' click. It then returns the label's message.
    ''' </summary>
    Private Shared Function Enrolar(f As FrmInscripcionSB1001U, dedo As String, numero As Integer) As String
        f.txtFingerNum.Text = numero
        Using New DedoIntermitente(dedo)
            f.cmdEnroll.PerformClick()
        End Using
        Return f.lblMsg.Text
    End Function

    <Fact>
    Public Sub InscripcionBorradoYGuardado()
        Dim idSector = Datos.Sector("SB1001U")
        Dim id = Datos.Persona(idSector, Datos.Categoria, Datos.TipoPersonal)
        Bd.Ejecutar("UPDATE personal SET foto=?p0 WHERE id_personal=?p1", New Byte() {1, 2}, id)
        Dim dialogo As New DialogPersonal(0)
        Mostrar(dialogo)
        dialogo.NombreToolStripTextBox.Text = Bd.Escalar("SELECT nya FROM personal WHERE id_personal=?p0", id)
        dialogo.BuscarToolStripButton.PerformClick()
        dialogo.PersonalDataGridView.Rows(0).Selected = True
        Dim mensajes As New List(Of String)
        Using d As New Dialogos
            ' Inside the enrolment window: open the database, enroll finger A as 1 and finger C as
            ' 2, delete number 2, close. Three messages are collected.
            d.Al(Of FrmInscripcionSB1001U)(Sub(f)
                                               f.cmdOpen.PerformClick()
                                               mensajes.Add(Enrolar(f, "dedo A", 1))
                                               mensajes.Add(Enrolar(f, "dedo C", 2))
                                               f.txtFingerNum.Text = "2"
                                               f.cmdDelete.PerformClick()
                                               mensajes.Add(f.lblMsg.Text)
                                               f.cmdClose.PerformClick()
                                               f.Close()
                                           End Sub)
            dialogo.InscripcionToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal({"Inscripcion exitosa!", "Inscripcion exitosa!", "eliminado correctamente!"}, mensajes)
        ' The sector's stored reader database is written to a temp file and opened with the reader
        ' component. It holds one enrolment, and CheckFingerNum returns 0 for the person's finger
        ' 1.
        Dim lector As New AxSFEStandard
        Dim archivo = IO.Path.GetTempFileName
        IO.File.WriteAllBytes(archivo, Bd.Escalar("SELECT archivo_huella FROM sector WHERE id_sector=?p0", idSector))
        lector.Open(archivo, 5, 0)
        Assert.Equal(1, lector.GetEnrollCount)
        Assert.Equal(0, lector.CheckFingerNum(id, 1))

        ' The toolbar button opens the same window; Borrar Todo empties the database.
        Using d As New Dialogos
            Dim f As New FrmInscripcionSB1001U(id, idSector)
            f.Show()
            f.cmdOpen.PerformClick()
            ' Opening the database again reports the single remaining enrolment.
            Assert.EndsWith("Enroll count = 1", f.lblMsg.Text)
            f.cmdDeleteAll.PerformClick()
            f.cmdClose.PerformClick()
            f.Close()
        End Using
        IO.File.WriteAllBytes(archivo, Bd.Escalar("SELECT archivo_huella FROM sector WHERE id_sector=?p0", idSector))
        lector.Open(archivo, 5, 0)
        Assert.Equal(0, lector.GetEnrollCount)
    End Sub

    <Fact>
    Public Sub EntradaYSalidaConLaHuella()
        Dim idSector = Datos.Sector("SB1001U")
        Dim id = Datos.Persona(idSector)
        ' The sector's reader database holds finger A of that person.
        Dim archivo = IO.Path.GetTempFileName
        Dim lector As New AxSFEStandard
        lector.Open(archivo, 5, 0)
        ' Enrols finger A as number 1 for the person with three captures. EnrollEnd must return 0.
        lector.EnrollStart()
        Sensor.Dedo("dedo A")
        For i As Integer = 1 To 3
            lector.Capture()
            lector.EnrollNth(i)
        Next
        Assert.Equal(0, lector.EnrollEnd(id, 1, 0))
        ' The reader file is stored on the sector, where the station reads it from.
        Bd.Ejecutar("UPDATE sector SET archivo_huella=?p0 WHERE id_sector=?p1", IO.File.ReadAllBytes(archivo), idSector)
        ' Removes any file named after the sector id with ".db" from the temp folder before the
        ' station opens.
        IO.File.Delete(IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, idSector & ".db"))

        Dim f As New FrmAsistencia(idSector)
        Mostrar(f)
        ' A finger that matches nobody keeps the station waiting; this stops each try after a while.
        Dim parar As New Timer With {.Interval = 3000}
        AddHandler parar.Tick, Sub() gStopped = True
        ' The three-second timer is restarted before each click, so every try gets its own full
        ' interval before gStopped is set.
        Dim marcar = Sub(boton As Button)
                         parar.Stop()
                         parar.Start()
                         boton.PerformClick()
                     End Sub
        Using d As New Dialogos
            marcar(f.EntradaButton)
            ' Entry opens a row with a NULL exit, and exit then fills it in.
            Assert.True(IsDBNull(Bd.Escalar("SELECT fechahora_e FROM horario WHERE id_personal=?p0", id)))
            marcar(f.SalidaButton)
            Assert.False(IsDBNull(Bd.Escalar("SELECT fechahora_e FROM horario WHERE id_personal=?p0", id)))

            ' Finger B is not enrolled, so the entry attempt adds no row and the count stays at 1.
            Sensor.Dedo("dedo B")
            marcar(f.EntradaButton)
            Assert.Equal(1L, Bd.Escalar("SELECT COUNT(*) FROM horario WHERE id_personal=?p0", id))
        End Using
        parar.Dispose()
        f.Close()
    End Sub
End Class
