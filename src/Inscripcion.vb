Public Class Inscripcion
    Private clsM As New ClsManInscripcion
    Const FILE_TEMPLATE = "Enroll.fp"
    Private m_Width As Integer
    Private m_Height As Integer
    Private m_bCancel As Boolean
    Private m_bCapturando As Boolean
    Private m_hInit As Integer
    Private g_Bright As Byte
    Private g_Contrast As Byte
    Private g_Gamma As Short
    Private m_hDC As Integer
    Private g_pic_graphics As System.Drawing.Graphics
    Private g_intptr_hdc As System.IntPtr

    Private _IdPersonal As Integer
    Private Cls As New ClsManPersonal
    Public Property IdPersonal() As Integer
        Get
            Return Me._IdPersonal
        End Get
        Set(ByVal value As Integer)
            Me._IdPersonal = value
        End Set
    End Property
    Private _NombreUsuario As String
    Public Property NombreUsuario() As String
        Get
            Return Me._NombreUsuario
        End Get
        Set(ByVal value As String)
            Me._NombreUsuario = value
        End Set
    End Property
    Private _Dni As Integer
    Public Property Dni() As Integer
        Get
            Return Me._Dni
        End Get
        Set(ByVal value As Integer)
            Me._Dni = value
        End Set
    End Property
    Private _sucursal As Integer

    Private _nya As String
    Public Property Nya() As String
        Get
            Return _nya
        End Get
        Set(ByVal value As String)
            _nya = value
        End Set
    End Property
    Private _fecha_nac As DateTime
    Public Property FechaNac() As DateTime
        Get
            Return Me._fecha_nac
        End Get
        Set(ByVal value As DateTime)
            Me._fecha_nac = value
        End Set
    End Property
    Private lrtn As Integer
    ''' <summary>
    ''' Runs one enrollment session on the reader opened in Load: it applies the slider values,
    ''' starts capture, then loops until a print of acceptable grade is saved or the user cancels.
    ''' Each pass waits for a capture, builds a template, enrolls it and grades it. Every exit goes
    ''' through Finalizar.
    ''' </summary>
    Private Sub Iniciar()
        Panel1.Enabled = True

        Dim FPTemplate(160) As Byte
        Dim vertxtCalidad As Integer
        Dim Sample(80) As Byte

        ' Slider values reach the device only here and in Load. Moving a slider during a session
        ' has no effect until the next session.
        bas.WIS_SetParameter(m_hInit, Slider1.Value, Slider2.Value, Slider3.Value)

        ' lrtn is overwritten here, so a 9999 left over from an earlier cancel does not stop this
        ' session at once.
        lrtn = WIS_InitCapture(m_hInit)

        ' The handle is also kept in the settings.
        My.Settings.Init = m_hInit
        My.Settings.Save()

        ' Each pass is one capture attempt. The loop ends by Exit Do after an accepted grade, or
        ' by GoTo Finalizar on cancel.
        Do
            Dim nQuality As Integer
ReTryCapture:
            Application.DoEvents()

            Me.lblStatus.Text = My.Resources.TXT_PONER_DEDO
            nQuality = 0
            ' The inner loop polls until WIS_Capture returns 0 and redraws the live image on each
            ' pass. DoEvents keeps the form responsive, so the Cancel button can set m_bCancel and
            ' lrtn while this loop runs.
            Do
                Application.DoEvents()

                ' lrtn is 9999 only after CancelarButton_Click, which lets a cancel end the loop
                ' before the next capture call.
                If lrtn = 9999 Then GoTo Finalizar

                lrtn = WIS_Capture(m_hInit, nQuality)

                ' Display image
                WIS_DisplayImage(m_hInit, m_hDC, 4, 0, 0, 0, Me.Picture1.ClientRectangle.Width, Me.Picture1.ClientRectangle.Height)

                If m_bCancel = True Then
                    WIS_EndCapture(m_hInit)
                    lblStatus.Text = My.Resources.TXT_INSCRIP_CANCEL
                    Me.imgPress.Image = Nothing
                    GoTo Finalizar
                End If
            Loop While lrtn <> 0
            lblStatus.Text = ""

            ' Create template
            If WIS_CreateTemplate(m_hInit, FPTemplate(0)) <> 0 Then
                lblStatus.Text = My.Resources.TXT_NO_GENERAR
                GoTo ReTryCapture
            End If
            'create template OK
            vertxtCalidad = WIS_Enroll(m_hInit, EnrlTemplate(0))
            ' Chr turns the returned code into a grade letter: 65 is "A", and 66 to 68 are "B" to
            ' "D". If the user answers Yes for B to D, the code jumps to RetirarDedo, skips the
            ' save below and captures again. A value of -7 or any other code only falls through to
            ' RetirarDedo.
            Select Case vertxtCalidad
                Case -7
                Case Asc("A")
                    lblStatus.Text = My.Resources.TXT_OK_CALIDAD & Chr(vertxtCalidad)
                Case 66 To 68
                    lblStatus.Text = My.Resources.TXT_OK_CALIDAD & Chr(vertxtCalidad)
                    If MessageBox.Show(My.Resources.TXT_MEJORAR_CALIDAD, My.Resources.TXT_ATENCION, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        GoTo RetirarDedo
                    End If
            End Select
            ' Grades A to D end the capture and release the enrollment before the modal data
            ' dialog opens. The inner Exit Do leaves the loop whether the dialog returns OK or
            ' not.
            If vertxtCalidad >= 65 And vertxtCalidad <= 68 Then
                WIS_EndCapture(m_hInit)
                ' Release enroll
                WIS_ReleaseEnroll(m_hInit)

                Beep()
                bQuality = vertxtCalidad
                Dim frmDatos As New DatosPersonales
                With frmDatos
                    .NombreUsuario = Me.NombreUsuario
                    If .ShowDialog = DialogResult.OK Then
                        ' The database insert runs only if WriteUserData returns 0. It reads back
                        ' a file named from the person and hand number; for example, IdPersonal 12
                        ' and HandNumeric 3 give "12_3.wfp".
                        lrtn = WriteUserData(IdPersonal, .HandNumeric(), bQuality, EnrlTemplate(0))
                        If lrtn = 0 Then
                            ' The insert runs inside clsM's transaction. It is committed on
                            ' success and rolled back on any exception, so a failed insert leaves
                            ' nothing behind.
                            clsM.IniciarTrn()
                            Try
                                clsM.insertOrUpdateHuella(IdPersonal, .Finger, .Hand, My.Computer.FileSystem.ReadAllBytes(IdPersonal & "_" & .HandNumeric & ".wfp"), vertxtCalidad)
                                clsM.getTrn.Commit()
                                MessageBox.Show(My.Resources.ALTA_EXITOSA & vbCrLf & "Usuario= " & NombreUsuario & vbCrLf & "Mano= " & frmDatos.Hand & vbCrLf & "Dedo= " & frmDatos.Finger, My.Resources.TXT_ATENCION, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                ' Putting offline_user back on Picture1 lets Picture1_Click start
                                ' another session.
                                Me.Picture1.Image = My.Resources.offline_user

                            Catch ex As Exception
                                clsM.getTrn.Rollback()
                                MessageBox.Show("Error " & ex.Message, "Atencion", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End Try

                        End If
                    End If
                End With
                frmDatos.Dispose()
                Exit Do
            End If

' The code waits, beeping and redrawing, until WIS_CheckNoFinger returns 0, and only then starts
' the next capture attempt. Cancel is checked here as well.
RetirarDedo:
            While WIS_CheckNoFinger(m_hInit) <> 0
                Beep()
                Application.DoEvents()
                Me.lblStatus.Text = My.Resources.TXT_RETIRAR_DEDO
                System.Threading.Thread.Sleep(200)
                System.Threading.Thread.Sleep(200)
                Beep()
                WIS_DisplayImage(m_hInit, m_hDC, 4, 0, 0, 0, Me.Picture1.ClientRectangle.Width, Me.Picture1.ClientRectangle.Height)
                If m_bCancel = True Then
                    lblStatus.Text = My.Resources.TXT_INSCRIP_CANCEL
                    Me.imgPress.Image = Nothing
                    GoTo Finalizar
                End If
            End While
        Loop

' Every way out of the loop reaches this point. On the accepted path, EndCapture and ReleaseEnroll
' were already called above, so they run a second time here.
Finalizar:
        WIS_EndCapture(m_hInit)
        ' Release enroll
        WIS_ReleaseEnroll(m_hInit)
    End Sub
    ''' <summary>
    ''' If the person is missing from the personnel table, the user may add them through
    ''' FrmPersonal. Refusing, or leaving that dialog without OK, closes this form before the driver
    ''' is opened.
    ''' </summary>
    Private Sub Inscripcion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim nParam As Object
        If Not Cls.isExistPersonal(Me.IdPersonal) Then
            If MessageBox.Show("Esta persona aun no está dada de alta en el sistema de turnos, ¿desea darlo de alta ahora?", "Atencion", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                Dim f As New FrmPersonal
                With f
                    .NyaTextBox.Text = Nya
                    .DniTextBox.Text = Dni
                    .idPersonal = IdPersonal
                    .Accion = "AGREGAR"
                    .FechnacDateTimePicker.Value = FechaNac
                    If .ShowDialog <> Windows.Forms.DialogResult.OK Then
                        MessageBox.Show("Debe agregar el personal para inscribirlo")
                        Me.Close()
                        Exit Sub
                    End If
                End With
            Else
                Me.Close()
                Exit Sub
            End If
        End If

        ' A handle of 0 counts as failure. m_hInit then stays 0, and FormClosed skips saving the
        ' slider settings.
        m_hInit = WIS_InitDriver(1)
        If m_hInit = 0 Then
            MessageBox.Show(My.Resources.TXT_ERROR_CONECTAR, My.Resources.TXT_ATENCION, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If

        With My.Settings
            Slider1.Value = .Brillo
            Slider2.Value = .Contraste
            Slider3.Value = .Gamma
        End With
        ActualizarSliders()
        WIS_SetParameter(m_hInit, Slider1.Value, Slider2.Value, Slider3.Value)
        ' nParam is an untyped Object passed only to satisfy this call.
        WIS_GetImageSize(m_hInit, 0, m_Width, m_Height, nParam)
        ' The Graphics object and its HDC are kept in fields because WIS_DisplayImage draws
        ' through m_hDC throughout Iniciar. They are released only in FormClosed.
        g_pic_graphics = Me.Picture1.CreateGraphics()

        g_intptr_hdc = g_pic_graphics.GetHdc()
        m_hDC = g_intptr_hdc.ToInt32()
        Dim dtPersonal As New DataTable
        dtPersonal = Cls.getFullPersonal(IdPersonal)
        ' This needs getFullPersonal to return at least one row; an empty table throws here.
        With dtPersonal.Rows(0)

            Me.DatosLabel.Text = "Nombre: " & .Item("nya") & " Documento: " & .Item("dni") & vbCrLf
            Me.DatosLabel.Text &= "Legajo: " & .Item("sucursal") & "/" & .Item("legajo") & vbCrLf
            Me.DatosLabel.Text &= "Categoria: " & .Item("categoria") & " Sector:" & .Item("sector") & vbCrLf
            Me.DatosLabel.Text &= "Tipo Personal: " & .Item("tipo_personal")
        End With
    End Sub

    ''' <summary>
    ''' Slider values are saved only when the driver opened. The cleanup runs inside Try because
    ''' g_pic_graphics is Nothing when Load closed the form early.
    ''' </summary>
    Private Sub Inscripcion_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        If m_hInit <> 0 Then
            With My.Settings
                .Brillo = Slider1.Value
                .Contraste = Slider2.Value
                .Gamma = Slider3.Value
                .Save()
            End With
        End If
        Try
            WIS_TerminateDriver(m_hInit)
            g_pic_graphics.ReleaseHdc(g_intptr_hdc)
            g_pic_graphics.Dispose()
        Catch ex As Exception

        End Try

    End Sub

    Public Sub New(ByVal Usr As String, ByVal IdUsr As Integer)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        NombreUsuario = Usr
        IdPersonal = IdUsr
    End Sub

    ''' <summary>
    ''' Both flags are needed: m_bCancel is checked in the capture and finger-removal loops, and
    ''' lrtn = 9999 is checked at the top of the capture loop. Close can run while Iniciar is still
    ''' on the stack, reached through DoEvents.
    ''' </summary>
    Private Sub CancelarButton_Click(sender As Object, e As EventArgs) Handles CancelarButton.Click
        m_bCancel = True
        lrtn = 9999
        Me.Close()
    End Sub

    ''' <summary>
    ''' m_bCapturando blocks re-entry, because DoEvents inside Iniciar can deliver another click. A
    ''' session starts only while Picture1 shows an image whose size hash matches offline_user.
    ''' </summary>
    Private Sub Picture1_Click(sender As Object, e As EventArgs) Handles Picture1.Click
        If m_bCapturando Then Exit Sub
        If Picture1.Image.PhysicalDimension.GetHashCode = My.Resources.offline_user.PhysicalDimension.GetHashCode Then
            m_bCapturando = True
            Try
                Iniciar()
            Finally
                m_bCapturando = False
            End Try
        End If
    End Sub

    Private Sub Slider1_Scroll(sender As Object, e As ScrollEventArgs) Handles Slider1.Scroll
        ActualizarSliders()
    End Sub

    ''' <summary>
    ''' This updates only the number labels; the device is not touched here.
    ''' </summary>
    Private Sub ActualizarSliders()
        Label4.Text = Slider1.Value
        Label5.Text = Slider2.Value
        Label2.Text = Slider3.Value
    End Sub

    Private Sub Slider2_Scroll(sender As Object, e As ScrollEventArgs) Handles Slider2.Scroll
        ActualizarSliders()
    End Sub

    Private Sub Slider3_Scroll(sender As Object, e As ScrollEventArgs) Handles Slider3.Scroll
        ActualizarSliders()
    End Sub
End Class
