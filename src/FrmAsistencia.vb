' Records attendance entries and exits by fingerprint, working with one of two readers chosen by
' the sector's tipo_lector value. Load prepares the chosen reader. For FP200 it rebuilds
' fingerprint files, restores the image settings, starts the driver and takes a device context of
' Picture1. For SB1001U it pins an image buffer and opens the sector's fingerprint database from a
' temp file. The Entrada and Salida buttons send each reading to the matching identify routine,
' which calls Registrar after a match. Closing the form saves the FP200 settings and releases that
' driver and device context.
Imports System.IO
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging


Public Class FrmAsistencia
    ' Declaracion de Manipulation Classes
    Private Cls As New ClsManPersonal
    ''' <summary>
    ''' Its sector row is filled by the SectorID constructor; tipo_lector, id_sector and
    ''' archivo_huella in it choose every reader branch in this form.
    ''' </summary>
    Private ClsI As New ClsInscripcion

    'Archivo de Huella
    Const FILE_TEMPLATE = "Enroll.fp"

    ''' <summary>
    ''' Width and height of the FP200 image, filled by WIS_GetImageSize during Load.
    ''' </summary>
    Private m_Width As Integer
    Private m_Height As Integer
    ''' <summary>
    ''' Checked on every pass of the FP200 capture loop; when True, capture ends and the attempt
    ''' counts as cancelled.
    ''' </summary>
    Private m_bCancel As Boolean
    ''' <summary>
    ''' FP200 driver handle from WIS_InitDriver; 0 means the driver did not start, and Load then
    ''' closes the form.
    ''' </summary>
    Private m_hInit As Integer
    Private g_Bright As Byte
    Private g_Contrast As Byte
    Private g_Gamma As Short
    ''' <summary>
    ''' Integer form of g_intptr_hdc, passed to WIS_DisplayImage so the driver paints straight onto
    ''' Picture1.
    ''' </summary>
    Private m_hDC As Integer

    ' Graphics for FP Image 
    Private g_pic_graphics As Graphics
    ''' <summary>
    ''' Taken with GetHdc in Load and held for the form's life; Cerrar must hand it back with
    ''' ReleaseHdc.
    ''' </summary>
    Private g_intptr_hdc As IntPtr

    ''' <summary>
    ''' Pins gImage256 so addrOf stays a fixed address that the native GetImage call can write into.
    ''' </summary>
    Dim gh As System.Runtime.InteropServices.GCHandle
    Dim addrOf As IntPtr
    ''' <summary>
    ''' A VB bound of 256 * 256 gives 65537 elements; only the first 65536, one byte per pixel of a
    ''' 256x256 image, are copied and drawn.
    ''' </summary>
    Dim gImageBytes(256 * 256) As Byte


    Public Sub New()
        ' Required by the Windows Form Designer
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Sets the sector for the shared utilities and loads its sector row before Load reads
    ''' tipo_lector.
    ''' </summary>
    Public Sub New(ByVal SectorID As Integer)
        ' Required by the Windows Form Designer
        InitializeComponent()
        ' Agrego a las funciones del sistema el IdSector
        FuncUtiles.IdSector = SectorID
        ClsI.sector.FillBysector(SectorID, ClsI.getConn)
    End Sub

    Private Sub FrmAsistencia_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Me ocupo de dejar cerrada la configuracion del lector
        Cerrar()
    End Sub

    Private Sub Cerrar()
        ' Guardo en el usuario los ajustes de la camara
        If ClsI.sector.tipo_lector = "FP200" Then
            With My.Settings
                .Brillo = Slider1.Value
                .Contraste = Slider2.Value
                .Gamma = Slider3.Value
                .Save()
            End With
            Try
                ' If Load closed the form before creating g_pic_graphics, the failure here is
                ' caught and shown instead of stopping the close.
                bas.WIS_TerminateDriver(m_hInit)
                g_pic_graphics.ReleaseHdc(g_intptr_hdc)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    Private Sub RegenHuellas()
        ' Regenera los archivos de huellas a partir de los datos guardados
        Try
            Dim tabla As New DataTable
            Dim fn As String
            tabla = Clshuellas.LeerHuellas(Cls.getConn)
            For Each row As DataRow In tabla.Rows
                ' Each file is named after the person and the finger, e.g. id_personal 12 and dedo
                ' 3 give "12_3.wfp" in the current directory.
                fn = row.Item("id_personal") & "_" & row.Item("dedo") & ".wfp"
                ' Existing files are kept, so this only adds missing ones; ResetButton relies on
                ' the same behaviour.
                If Not My.Computer.FileSystem.FileExists(fn) Then
                    My.Computer.FileSystem.WriteAllBytes(fn, row.Item("huella"), False)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("No se pudieron generar los archivos de huellas" & ex.Message, "Atencion", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub FrmAsistencia_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Receives the last output of WIS_GetImageSize and is not read afterwards.
        Dim nParam
        If ClsI.sector.tipo_lector = "FP200" Then
            RegenHuellas()
            ' La primera vez que se usa el programa no posee ajustes iniciales
            Try
                Dim ret As Integer
                With My.Settings
                    Slider1.Value = .Brillo
                    Slider2.Value = .Contraste
                    Slider3.Value = .Gamma
                    ActualizarSliders()
                End With
                ' The clock starts from the time returned by FuncUtiles.getTime for the
                ' connection, not from the local clock.
                RelojDvClock.setTimeString = FuncUtiles.getTime(Cls.getConn)
                RelojDvClock.ClockEnable = True

                m_hInit = WIS_InitDriver(1)
                If m_hInit = 0 Then
                    MessageBox.Show(My.Resources.TXT_ERROR_CONECTAR, My.Resources.TXT_ATENCION,
                                        MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Close()
                    Exit Sub
                End If

                ' Applies the restored slider values before the first capture; Identificar applies
                ' them again on each run, so later slider moves take effect.
                ret = WIS_SetParameter(m_hInit, Slider1.Value, Slider2.Value, Slider3.Value)
                ret = WIS_GetImageSize(m_hInit, 0, m_Width, m_Height, nParam)

                ' The Graphics object and its HDC stay open until Cerrar, because the driver draws
                ' through m_hDC on every capture.
                g_pic_graphics = Picture1.CreateGraphics()
                g_intptr_hdc = g_pic_graphics.GetHdc()
                m_hDC = g_intptr_hdc.ToInt32
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Close()
            End Try
        ElseIf ClsI.sector.tipo_lector = "SB1001U" Then
            Picture1.BackColor = Color.Black
            ' Secugen
            gh = GCHandle.Alloc(gImage256, GCHandleType.Pinned)
            addrOf = gh.AddrOfPinnedObject
            ' Restarts the prompt position that Timer1_Tick moves while CaptureFinger runs.
            gPromptToStopPos = 0
            'determino la ruta entera como Archivo de huellas para el sbsfe.dll
            ClsI.FileName = My.Computer.FileSystem.SpecialDirectories.Temp & Path.DirectorySeparatorChar & CStr(ClsI.sector.id_sector) & ".db"
            ' The stored bytes overwrite any file left in Temp. Otherwise File.Create makes an
            ' empty file, which also truncates an existing file when archivo_huella is Nothing.
            If Not ClsI.sector.archivo_huella Is Nothing Then
                ' The sector's stored fingerprint database becomes the file that SFEStandard1
                ' opens.
                My.Computer.FileSystem.WriteAllBytes(ClsI.FileName, ClsI.sector.archivo_huella, False)
            Else
                ' en otro caso debo crear el archivo vacio
                System.IO.File.Create(ClsI.FileName).Dispose()
            End If

            'Abro y cargo el archivo de huellas
            If Len(ClsI.FileName) Then
                Dim secugenError As Integer = SFEStandard1.Open(ClsI.FileName, 5, 0)
                ' A 0 result means the database opened; only then does it beep and call DotNET.
                If secugenError = 0 Then
                    MessageBeep(0)
                    SFEStandard1.DotNET()
                End If
            End If
        End If
    End Sub

    Public Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        Dim lpszMess As String

        lpszMess = "To stop operation, click 'Stop' button..."
        ' Moves through the 41-character prompt in a cycle; after position 40 it wraps to 0.
        gPromptToStopPos = (gPromptToStopPos + 1) Mod Len(lpszMess)
    End Sub

    ''' <summary>
    ''' Takes readings until the quality passes 45, or until a reading gains less than 2 over the
    ''' best so far, e.g. 10, 30, 50 stops at 50, while 10, 11 stops at 11. Negative readings are
    ''' skipped. Returns False only when gStopped is set, and the image is fetched only then.
    ''' </summary>
    Public Function CaptureFinger() As Boolean

        Dim secugenError, prevQuality, curQuality As Integer
        Dim cont As Boolean

        cont = True
        prevQuality = 0
        Timer1.Enabled = True

        Do

            Application.DoEvents()

            If gStopped Then
                cont = False
                Exit Do
            End If

            secugenError = SFEStandard1.Capture()
            curQuality = SFEStandard1.IsFinger()

            If curQuality < 0 Then
                ''do nothing on Quality< 0
            ElseIf curQuality < prevQuality + 2 Then
                'Break when Quality is continuously falling down
                Exit Do
            Else
                If curQuality > prevQuality Then prevQuality = curQuality
                If curQuality > 45 Then Exit Do
            End If

        Loop

        Timer1.Enabled = False

        If cont Then
            ' GetImage writes into the pinned buffer at addrOf; a negative result leaves the old
            ' picture on screen.
            secugenError = SFEStandard1.GetImage(addrOf.ToInt32)
            If secugenError < 0 Then
            Else
                System.Runtime.InteropServices.Marshal.Copy(addrOf, gImageBytes, 0, 256 * 256)
                DrawImg()
            End If
        End If

        CaptureFinger = cont
    End Function

    ''' <summary>
    ''' Stored row ry is drawn at y = 255 - ry, so the first stored row ends up at the bottom of the
    ''' bitmap.
    ''' </summary>
    Public Sub DrawImg()
        Dim bmp As Bitmap = Nothing
        Dim rx As Integer, ry As Integer

        Try
            bmp = New Bitmap(256, 256)
            For rx = 0 To 256 - 1
                For ry = 0 To 256 - 1
                    Dim clr As Color = Color.FromArgb(255, gImageBytes(ry * 256 + rx), gImageBytes(ry * 256 + rx), gImageBytes(ry * 256 + rx))
                    bmp.SetPixel(rx, 256 - 1 - ry, clr)
                Next
            Next
        Catch ex As Exception
            MessageBox.Show("There was an error.Check 'PixelFormat' or 'Byte data'.")
        End Try

        ' On an error the picture gets whatever was built before the failure, or Nothing if the
        ' bitmap was never created.
        Picture1.Image = bmp

    End Sub

    ''' <summary>
    ''' Runs until the user stops it, a capture returns False, or one identification is handled.
    ''' gStopped is shared with CaptureFinger, so clearing it first lets capture run.
    ''' </summary>
    Private Sub IdentificarSB1001U(ByVal Tipo As TIPO_INGRESO)
        gStopped = False

        Dim userid As Integer
        Dim score As Integer

        While True

            Application.DoEvents()

            If gStopped Then Exit Sub

            Dim secugenError As Integer
            Dim ret As Boolean

            ret = CaptureFinger()
            If Not ret Then Exit Sub
            Dim tick As Integer = GetTickCount()
            ' A negative result captures again. Any other result registers once and then ends
            ' the loop.
            secugenError = SFEStandard1.Identify(userid, score)
            If secugenError < 0 Then
                Continue While
            End If

            Dim matchTime As Integer = GetTickCount() - tick
            MessageBeep(0)

            If Registrar(userid, Tipo) Then
                Beep()
                MessageBox.Show("El Personal se ha registrado con exito.", "EXITO", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' Ends the loop at the gStopped check on the next pass and leaves the shared flag set.
            gStopped = True
        End While

    End Sub

    Private Sub EntradaButton_Click(sender As Object, e As EventArgs) Handles EntradaButton.Click
        If ClsI.sector.tipo_lector = "FP200" Then
            Identificar(TIPO_INGRESO.INGRESO)
        ElseIf ClsI.sector.tipo_lector = "SB1001U" Then
            IdentificarSB1001U(TIPO_INGRESO.INGRESO)
        End If
    End Sub

    Private Sub SalidaButton_Click(sender As Object, e As EventArgs) Handles SalidaButton.Click
        If ClsI.sector.tipo_lector = "FP200" Then
            Identificar(TIPO_INGRESO.EGRESO)
        ElseIf ClsI.sector.tipo_lector = "SB1001U" Then
            IdentificarSB1001U(TIPO_INGRESO.EGRESO)
        End If
    End Sub

    ''' <summary>
    ''' Tries up to 11 captures. Each capture is checked against enrolled templates from GetUserList
    ''' while it returns 0, and the first verified match is recorded and jumps to L1.
    ''' </summary>
    Private Sub Identificar(ByVal Tipo As TIPO_INGRESO)
        Dim i, ret
        Dim nroPers As Integer
        Dim UserFinger As Byte
        Dim resLista, nst As Integer
        Dim szTemplate(160) As Byte
        Dim ajusteOk As Boolean
        Dim UserID As String

        ajusteOk = WIS_SetParameter(m_hInit, Slider1.Value, Slider2.Value, Slider3.Value)
        ret = WIS_InitCapture(m_hInit)

        For i = 0 To 10
            nst = 0
            lblStatus.Text = My.Resources.TXT_PONER_DEDO

            ' Capture the fingerprint (loop until the fingerprint is captured)
            Do

                Application.DoEvents() 'linea agregada
                ret = WIS_Capture(m_hInit, nst)
                ' Repaints the live image on every pass so the user sees the finger while the
                ' driver waits for a good capture.
                WIS_DisplayImage(m_hInit, m_hDC, 4, 0, 0, 0, Picture1.ClientRectangle.Width, Picture1.ClientRectangle.Height)
                If m_bCancel Then
                    ret = WIS_EndCapture(m_hInit)
                    lblStatus.Text = My.Resources.TXT_INSCRIP_CANCEL
                    ' The jump reaches L1, so WIS_EndCapture is called a second time on this path.
                    GoTo L1
                End If

            Loop Until ret = 0S

            ' Create the fingerprint template 
            If WIS_CreateTemplate(m_hInit, szTemplate(0)) = 0 Then

                ' Search the user ID
                UserID = New String(" ", 22)
                ' Reset on each attempt so the template search runs again for the new capture.
                resLista = 0
                Do While resLista = 0
                    resLista = GetUserList(UserID, UserFinger, bFinger, bQuality, EnrlTemplate(0), 0)

                    ' Search the user ID
                    If resLista = 0 Then
                        ' Check if this guy is genuine (compare with the enrolled one) 
                        ret = WIS_VerifyTemplate(m_hInit, szTemplate(0), EnrlTemplate(0), 4, nroPers)
                        If ret = 0S Then
                            lblStatus.Text = ""

                            EnrollName = UserID
                            ' The trimmed ID is turned into Registrar's Integer parameter, so
                            ' enrolled IDs have to be numeric text.
                            If Registrar(UserID.Trim, Tipo) Then
                                Beep()
                                MessageBox.Show("El Personal se ha registrado con exito.", "EXITO", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                            GoTo L1
                        End If
                    End If
                Loop
            End If

        Next i
        ' Reached only when all 11 attempts end without a match; each success or cancel jumps past
        ' it.
        lblStatus.Text = My.Resources.TXT_IDENTIF_FALLO
L1:
        ' Stop capturing the fingerprint
        ret = WIS_EndCapture(m_hInit)
        Beep()
    End Sub
    ''' <summary>
    ''' idhorario from getIdHorarioSalida decides the action: above 0 with EGRESO updates that
    ''' record, 0 with INGRESO inserts a new entry. Any other pairing, e.g. 57 with INGRESO, or a
    ''' negative value, shows the mismatch message and returns False.
    ''' </summary>
    Private Function Registrar(ByVal IdPersonal As Integer, ByVal tipo As TIPO_INGRESO) As Boolean
        Dim idhorario As Integer
        idhorario = Cls.getIdHorarioSalida(IdPersonal)
        Dim obs As String = ""
        If idhorario > 0 And tipo = TIPO_INGRESO.EGRESO Then
            Cls.updateHorarioEgreso(idhorario, obs)
        ElseIf idhorario = 0 And tipo = TIPO_INGRESO.INGRESO Then
            Cls.insertHorarioIngreso(IdPersonal, obs)
        Else
            MessageBox.Show("Se ha intentado marcar una SALIDA sin haber marcado" & vbCrLf _
                            & "una ENTRADA o viceversa. Vuelva a intentarlo.", My.Resources.TXT_IDENTIF_FALLO, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Return False
        End If
        MostrarRegistro(IdPersonal)
        Return True
    End Function

    Private Sub MostrarRegistro(ByVal IdPersonal As Integer)
        RegistroDataGridView.DataSource = Cls.getHorarioPersonal(IdPersonal)
        ' The label takes the name cell of the current row, found by the column named after
        ' nyaDataGridView.
        RegistroLabel.Text = RegistroDataGridView.CurrentRow.Cells(nyaDataGridView.Name).Value
        For Each row As DataGridViewRow In RegistroDataGridView.Rows
            ' Colours columns 1 and 2 of every row.
            row.Cells(1).Style.ForeColor = Color.Blue
            row.Cells(2).Style.ForeColor = Color.Green
        Next
    End Sub

    'Slider Movements
    Private Sub Slider1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Slider1.Scroll
        ActualizarSliders()
    End Sub

    Private Sub Slider2_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Slider2.Scroll
        ActualizarSliders()
    End Sub

    Private Sub Slider3_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Slider3.Scroll
        ActualizarSliders()
    End Sub

    ''' <summary>
    ''' The labels only mirror the slider values; the driver gets them through WIS_SetParameter in
    ''' Load and Identificar.
    ''' </summary>
    Private Sub ActualizarSliders()
        BrilloLabel.Text = Slider1.Value
        ContrasteLabel.Text = Slider2.Value
        GammaLabel.Text = Slider3.Value
    End Sub

    Private Sub ResetButton_Click(sender As Object, e As EventArgs) Handles ResetButton.Click
        RegenHuellas()
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Close()
    End Sub
End Class
