''' <summary>
''' Provides a dialog for adding or editing one personnel record. Setting idPersonal before the form
''' loads switches it to edit mode. The Load handler then fills the three lookup combos from
''' ClsMan's connection and copies the stored row into the controls. Each required text box checks
''' itself in its Validating handler. The save button runs all those checks through
''' ValidateChildren, turns the picture into bytes and calls either insertPersonal or updatePersonal
''' according to Accion. Escape, Cancel and a successful save all end the dialog through Close or
''' DialogResult.
''' </summary>
Public Class FrmPersonal


    ''' <summary>
    ''' Supplies the database connection for the combo lookups and every read and write the form
    ''' makes.
    ''' </summary>
    Protected ClsMan As New ClsManPersonal
    Protected IdEntidad As Integer
    ''' <summary>
    ''' Holds the photo bytes for the current save; it is filled only in guardarButton_Click, and
    ''' Nothing means no photo.
    ''' </summary>
    Protected Fotografia As Byte()


    ''' <summary>
    ''' A value of 0 or less means no existing record, and Load then treats the form as an add.
    ''' </summary>
    Private _idPersonal As Integer
    Property idPersonal() As Integer
        Get
            Return Me._idPersonal
        End Get
        Set(ByVal value As Integer)
            ' Any assignment switches the form to edit mode, so callers that edit a record must
            ' set this before the form loads.
            Me._idPersonal = value
            Me.Accion = "MODIFICAR"
        End Set
    End Property

    Private _Accion As String
    ''' <summary>
    ''' The form only recognises "AGREGAR" and "MODIFICAR", and the comparisons are case-sensitive;
    ''' the "solo" value reaches a branch in the save handler that does nothing.
    ''' </summary>
    Property Accion() As String
        Get
            Return Me._Accion
        End Get
        Set(ByVal value As String)
            Me._Accion = value
        End Set
    End Property

    Private Sub FrmEntidad_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub DniTextBox_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles DniTextBox.Validating
        If DniTextBox.Text.Length = 0 Then
            ErrorProvider1.SetError(DniTextBox, "Ingrese el Numero de Documento")
            ' Cancelling the event keeps focus on the box and makes ValidateChildren return False,
            ' which blocks the save.
            e.Cancel = True
        Else
            ErrorProvider1.SetError(DniTextBox, Nothing)
        End If
    End Sub

    Private Sub NyaTextBox_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles NyaTextBox.Validating
        If NyaTextBox.Text.Length = 0 Then
            ErrorProvider1.SetError(NyaTextBox, "Ingrese el Nombre y Apellido")
            e.Cancel = True
        Else
            ErrorProvider1.SetError(NyaTextBox, Nothing)
        End If
    End Sub

    Private Sub FotoPictureBox_Click(sender As Object, e As EventArgs) Handles FotoPictureBox.Click
        FotoPictureBox.Image = FuncUtiles.NewImage
    End Sub

    Private Sub DniTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DniTextBox.KeyPress
        e.KeyChar = FuncUtiles.contDecimal(DniTextBox, e.KeyChar, True)
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        ' Restores the bundled default image, which the save handler then recognises and stores as
        ' no photo.
        FotoPictureBox.Image = My.Resources.usuario
    End Sub

    Private Sub Label1_MouseHover(sender As Object, e As EventArgs) Handles Label1.MouseHover
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub Label1_MouseLeave(sender As Object, e As EventArgs) Handles Label1.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub CancelarButton_Click(sender As Object, e As EventArgs) Handles CancelarButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FrmEntidad_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Each combo gets its DataSource before the record's SelectedValue is assigned further
        ' down, so those values have rows to match against.
        With Me.CategoriaComboBox
            .DisplayMember = "descripcion"
            .ValueMember = "id_categoria"
            .DataSource = Clscategoria.Leer(0, ClsMan.getConn)
        End With

        With Me.SectorComboBox
            .DisplayMember = "nombre"
            .ValueMember = "id_sector"
            .DataSource = Clssector.Leer(0, ClsMan.getConn)
        End With

        With Me.TipoPersonalComboBox
            .DisplayMember = "descripcion"
            .ValueMember = "id_tipo_personal"
            .DataSource = Clstipo_personal.Leer(0, ClsMan.getConn)
        End With

        ' Both conditions are needed because Accion can also come from a caller. If idPersonal was
        ' set to 0, Accion reads "MODIFICAR", but the form falls back to adding.
        If Me.idPersonal > 0 And Me.Accion = "MODIFICAR" Then
            Dim ContDT As New DataTable

            ContDT = ClsMan.getPersonal(Me.idPersonal)

            ' If no row comes back, the controls keep their defaults while Accion stays
            ' "MODIFICAR", so a later save goes through updatePersonal with this id.
            If ContDT.Rows.Count > 0 Then
                With ContDT.Rows(0)
                    CategoriaComboBox.SelectedValue = .Item("id_categoria")
                    SectorComboBox.SelectedValue = .Item("id_sector")
                    TipoPersonalComboBox.SelectedValue = .Item("id_tipo_personal")


                    ' Each column is checked for DBNull on its own, so a null field leaves that
                    ' control at its designer default instead of throwing on the assignment.
                    If Not .Item("nya") Is DBNull.Value Then
                        NyaTextBox.Text = .Item("nya")
                    End If

                    If Not .Item("dni") Is DBNull.Value Then
                        DniTextBox.Text = .Item("dni")
                    End If

                    If Not .Item("sucursal") Is DBNull.Value Then
                        SucursalTextBox.Text = .Item("sucursal")
                    End If

                    If Not .Item("legajo") Is DBNull.Value Then
                        LegajoTextBox.Text = .Item("legajo")
                    End If

                    If Not .Item("fecha_nacimiento") Is DBNull.Value Then
                        FechnacDateTimePicker.Value = .Item("fecha_nacimiento")
                    End If

                    If Not .Item("fecha_ingreso") Is DBNull.Value Then
                        FechaIngresoDateTimePicker.Value = .Item("fecha_ingreso")
                    End If

                    If Not .Item("fecha_egreso") Is DBNull.Value Then
                        FechaEgresoDateTimePicker.Value = .Item("fecha_egreso")
                    End If

                    If Not .Item("cuil") Is DBNull.Value Then
                        CuilMaskedTextBox.Text = .Item("cuil")
                    End If

                    If Not .Item("telefono") Is DBNull.Value Then
                        TelefonoTextBox.Text = .Item("telefono")
                    End If

                    If Not .Item("email") Is DBNull.Value Then
                        MailTextBox.Text = .Item("email")
                    End If

                    If Not .Item("observaciones") Is DBNull.Value Then
                        ObservTextBox.Text = .Item("observaciones")
                    End If

                    If Not .Item("activo") Is DBNull.Value Then
                        ActivoCheckBox.Checked = .Item("activo")
                    End If

                    If Not .Item("sexo") Is DBNull.Value Then
                        SexoComboBox.Text = .Item("sexo")
                    End If

                    'voy a buscar la foto
                    If Not .Item("foto") Is DBNull.Value Then
                        ' The stored bytes are turned back into an image here, mirroring
                        ' Image2Bytes in the save handler.
                        FotoPictureBox.Image = FuncUtiles.Bytes2Image(.Item("foto"))
                    End If


                End With
            End If


        Else
            ' Normalises any other state to an add, so the save handler takes the insert branch.
            Me.Accion = "AGREGAR"
        End If

    End Sub

    Private Sub guardarButton_Click(sender As Object, e As EventArgs) Handles guardarButton.Click
        ' ValidateChildren runs every child's Validating handler: DNI, name, branch and file
        ' number must all be non-empty.
        If ValidateChildren() = True Then
            ' This is set before the save runs, so a modal form closes with OK after this handler
            ' returns whichever branch below executes; an exception thrown further down propagates
            ' before the form closes.
            Me.DialogResult = Windows.Forms.DialogResult.OK

            'pregunto por la imagen default
            If FotoPictureBox.Image.PhysicalDimension.GetHashCode = My.Resources.usuario.PhysicalDimension.GetHashCode Then
                Me.Fotografia = Nothing
            Else
                Me.Fotografia = FuncUtiles.Image2Bytes(FotoPictureBox.Image)
            End If


            Dim Dni As String = Me.DniTextBox.Text
            Dim Cuil As String = Me.CuilMaskedTextBox.Text
            Dim Nya As String = Me.NyaTextBox.Text
            Dim Sexo As String = Me.SexoComboBox.Text
            Dim _email As String = Me.MailTextBox.Text
            ' An active person has no leave date: the 1900-01-01 marker is stored as NULL. .Date
            ' drops the time part.
            Dim fechaegreso = If(Me.ActivoCheckBox.Checked, CDate("1900-01-01"), Me.FechaEgresoDateTimePicker.Value.Date)
            Dim fechaingreso = Me.FechaIngresoDateTimePicker.Value.Date
            Dim fechanac = Me.FechnacDateTimePicker.Value.Date
            Dim sucursal = Me.SucursalTextBox.Text
            Dim legajo = LegajoTextBox.Text
            Dim tel = TelefonoTextBox.Text
            ' SelectedValue is an Object and is converted to Integer implicitly here, so a combo
            ' with no selection makes this conversion fail.
            Dim Categoria As Integer = CategoriaComboBox.SelectedValue
            Dim TipoPersonal As Integer = TipoPersonalComboBox.SelectedValue
            Dim Sector As Integer = SectorComboBox.SelectedValue
            Dim _observaciones As String = Me.ObservTextBox.Text
            Dim _activo As Boolean = Me.ActivoCheckBox.Checked

            Try


                'voy a guardar 
                If Me.Accion = "AGREGAR" Then
                    ' Me.idPersonal is passed as the last argument; the dialog is reported as a
                    ' success only when the returned count is greater than zero.
                    If ClsMan.insertPersonal(Dni, Cuil, Nya, Sexo, _email,
                                                fechaegreso, fechaingreso,
                                                fechanac, sucursal, legajo,
                                                tel, Categoria, TipoPersonal,
                                                Sector, _observaciones, _activo, Fotografia, Me.idPersonal) > 0 Then

                        MessageBox.Show(My.Resources.TXT_EXITO_VERIF, My.Resources.TXT_ATENCION,
                                        MessageBoxButtons.OK, MessageBoxIcon.Information)

                    End If

                ElseIf Me.Accion = "MODIFICAR" Then
                    ' Only a True return shows the success message; False closes the dialog
                    ' silently with OK still set.
                    If ClsMan.updatePersonal(Me.idPersonal, Dni, Cuil, Nya, Sexo, _email,
                                                fechaegreso, fechaingreso,
                                                fechanac, sucursal, legajo,
                                                tel, Categoria, TipoPersonal,
                                                Sector, _observaciones, _activo, Fotografia) = True Then

                        MessageBox.Show(My.Resources.TXT_EXITO_VERIF, My.Resources.TXT_ATENCION,
                                           MessageBoxButtons.OK, MessageBoxIcon.Information)

                    End If
                ElseIf Me.Accion = "solo" Then

                End If


            Catch ex As Exception
                ' The exception is rethrown as a plain Exception with the original message, so
                ' callers get neither the original exception type nor its stack trace.
                Throw New Exception(ex.Message)

            End Try
        Else
            ' This message appears when at least one control failed validation; the ErrorProvider
            ' icons mark which ones.
            MessageBox.Show("Controle los datos ingresados.", My.Resources.TXT_ATENCION,
                MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub SucursalTextBox_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles SucursalTextBox.Validating
        If SucursalTextBox.Text.Length = 0 Then
            ErrorProvider1.SetError(SucursalTextBox, "Ingrese la sucursal")
            e.Cancel = True
        Else
            ErrorProvider1.SetError(SucursalTextBox, Nothing)
        End If
    End Sub

    Private Sub LegajoTextBox_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles LegajoTextBox.Validating
        If LegajoTextBox.Text.Length = 0 Then
            ErrorProvider1.SetError(LegajoTextBox, "Ingrese el legajo")
            e.Cancel = True
        Else
            ErrorProvider1.SetError(LegajoTextBox, Nothing)
        End If
    End Sub

    Private Sub SucursalTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles SucursalTextBox.KeyPress
        ' Input in the branch box goes through the same contDecimal filter as DNI and file number,
        ' which makes the CInt conversion in UltimoLegajoButton_Click depend on it.
        e.KeyChar = FuncUtiles.contDecimal(SucursalTextBox, e.KeyChar, True)
    End Sub

    Private Sub LegajoTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles LegajoTextBox.KeyPress
        e.KeyChar = FuncUtiles.contDecimal(LegajoTextBox, e.KeyChar, True)
    End Sub


    Private Sub UltimoLegajoButton_Click(sender As Object, e As EventArgs) Handles UltimoLegajoButton.Click
        If SucursalTextBox.Text.Length > 0 Then
            ' The branch number is parsed with CInt and the result is written over whatever file
            ' number was already typed.
            LegajoTextBox.Text = CStr(ClsMan.UltimoLegajo(CInt(SucursalTextBox.Text)))
        Else
            ' Without a branch there is nothing to look up, so the user is asked to fill it in
            ' first and the file number box is left unchanged.
            MessageBox.Show("Ingrese primero la sucursal", "Atencion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub
End Class
