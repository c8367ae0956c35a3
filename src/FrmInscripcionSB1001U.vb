' Enrolls and deletes fingerprints of one staff member through the SFEStandard ActiveX sensor
' control, working on a database file rebuilt from the sector's stored bytes. The constructor
' loads the sector and person into Cls, Load builds the temp file path from the sector id, and
' Open writes that file and opens the device on it. Enroll takes three captures, each followed by
' a wait for the finger to lift, in polling loops that pump messages and end when the shared
' gStopped flag is set by Stop or Close. Button states mark whether the device is open or an
' operation is running, and FormClosing relies on that.
Imports System.Runtime.InteropServices
Imports AxSFEStandardLib
Imports MySql.Data.MySqlClient

Friend Class FrmInscripcionSB1001U
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by every handler: holds the sector and person records loaded in the constructor and
    ''' the file name the device is opened on.
    ''' </summary>
    Dim Cls As ClsInscripcion = New ClsInscripcion()

    ''' <summary>
    ''' Pins the image buffer from Load until FormClosing, so its address stays valid for GetImage.
    ''' </summary>
    Dim gh As GCHandle
    Dim addrOf As IntPtr
    ''' <summary>
    ''' Grayscale image of 256 by 256 pixels, one byte each; the bound 256*256 gives one element
    ''' more than the 65536 that are copied and read.
    ''' </summary>
    Dim gImageBytes(256 * 256) As Byte

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Must run before Load, since Load names the file after sector.id_sector and Enroll and Delete
    ''' use Personal.id_personal as the template ID.
    ''' </summary>
    Public Sub New(PersonalID As Integer, SectorID As Integer)

        MyBase.New()


        'Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        'Carga los datos
        Cls.sector.FillBysector(SectorID, Cls.getConn)
        Cls.Personal.FillBypersonal(PersonalID, Cls.getConn)
        Me.lblPersonal.Text = Cls.Personal.nya
    End Sub
    ''' <summary>
    ''' Any nonzero code beeps first; codes not listed, such as -5 or -10, fall to Case Else, which
    ''' shows the number.
    ''' </summary>
    Sub PrintError(ByRef nError As Integer)

        If nError <> 0 Then
            MessageBeep(16)
        End If

        Select Case nError
            Case 0
                lblMsg.Text = "éxito!"

            Case -1
                lblMsg.Text = "error Imagen!"

            Case -2
                lblMsg.Text = "plantilla no válida!"

            Case -3
                lblMsg.Text = "error ID!"

            Case -4
                lblMsg.Text = "desbordamiento de base de datos!"

            Case -6
                lblMsg.Text = "error Buffer!"

            Case -7
                lblMsg.Text = "error del sensor!"

            Case -8
                lblMsg.Text = "Inscripción inválida!"

            Case -9
                lblMsg.Text = "No se puede fusionar tres huellas dactilares!"

            Case -11
                lblMsg.Text = "No es un dedo!"

            Case -100
                lblMsg.Text = "error del dispositivo!"

            Case -101
                lblMsg.Text = "No se puede abrir la base de datos!"

            Case -102
                lblMsg.Text = "Ya está inscrito huella digital!"

            Case -103
                lblMsg.Text = "identificar error!"

            Case -104
                lblMsg.Text = "Verifique error!"

            Case -105
                lblMsg.Text = "No se puede abrir el archivo de imagen!"

            Case -106
                lblMsg.Text = "No se puede crear el archivo de imagen!"

            Case -107
                lblMsg.Text = "No se puede abrir el archivo de plantilla!"

            Case -108
                lblMsg.Text = "No se puede crear el archivo de plantilla!"

            Case Else
                lblMsg.Text = "error desconocido! (value =" & CStr(nError) & ")"

        End Select
    End Sub
    ''' <summary>
    ''' Byte j*256+i is drawn at column i, row 255-j, so buffer rows run bottom-up; index 0 lands at
    ''' the bottom-left pixel (0,255). If the bitmap cannot be built, Picture1 gets Nothing and is
    ''' cleared.
    ''' </summary>
    Sub DrawImg()

        Dim i, j As Integer
        Dim z As Color
        Dim myImage As Bitmap = Nothing

        Try
            myImage = New Bitmap(256, 256)

            For i = 0 To 256 - 1 Step 1
                For j = 0 To 256 - 1 Step 1
                    z = Color.FromArgb(255, gImageBytes(j * 256 + i), gImageBytes(j * 256 + i), gImageBytes(j * 256 + i))
                    myImage.SetPixel(i, (255 - j), z)
                Next j
            Next i
        Catch errInfo As Exception
            MessageBox.Show("There was an error.Check 'PixelFormat' or 'Byte data'.")
        End Try

        Picture1.Image = myImage
    End Sub
    ''' <summary>
    ''' Each pass pumps messages so Stop can set gStopped, then captures and asks IsFinger for a
    ''' quality; a negative quality means no finger yet and polling goes on.
    ''' </summary>
    Function CaptureFinger() As Boolean

        Dim nError, nQuality, nMaxQuality As Integer
        Dim bSuccess As Boolean

        ' wait for finger
        bSuccess = True
        nMaxQuality = 0

        ' The timer scrolls the stop prompt only while waiting for a finger.
        Timer1.Enabled = True
        lblPromptToStop.Visible = True

        Do
            Application.DoEvents()

            If gStopped = True Then
                bSuccess = False
                Exit Do
            End If

            nError = SFEStandard1.Capture()

            If nError < 0 Then
                PrintError(nError)
                bSuccess = False
                Exit Do
            End If

            nQuality = SFEStandard1.IsFinger()

            If nQuality >= 0 Then
                ' Ends when quality fails to beat the best so far by 2: with a best of 20, a
                ' reading of 21 stops the loop. The first reading stops it if it is 0 or 1, since
                ' the best starts at 0.
                If nQuality < nMaxQuality + 2 Then
                    Exit Do
                End If

                If nQuality > nMaxQuality Then
                    nMaxQuality = nQuality
                End If

                ' A quality above 45 is taken at once.
                If nQuality > 45 Then
                    Exit Do
                End If
            End If
        Loop

        lblPromptToStop.Visible = False
        Timer1.Enabled = False

        ' get image
        If bSuccess = True Then
            ' The device writes into the pinned buffer at addrOf, passed as a 32-bit integer;
            ' 256*256 bytes are then copied into gImageBytes for DrawImg.
            nError = SFEStandard1.GetImage(addrOf.ToInt32)
            If nError < 0 Then
                PrintError(nError)
                bSuccess = False
            Else
                Marshal.Copy(addrOf, gImageBytes, 0, 256 * 256)
                DrawImg()
            End If
        End If

        Return bSuccess
    End Function
    ''' <summary>
    ''' Polls until IsFinger turns negative, meaning the finger is lifted; returns False only on
    ''' stop or capture error.
    ''' </summary>
    Function WaitForTakeOff() As Boolean

        Dim nError, nQuality As Integer
        Dim bSuccess As Boolean

        bSuccess = True

        ' wait for finger to be removed.
        Do
            Application.DoEvents()

            If gStopped = True Then
                bSuccess = False
                Exit Do
            End If

            nError = SFEStandard1.Capture()

            If nError < 0 Then
                PrintError(nError)
                bSuccess = False
                Exit Do
            End If

            nQuality = SFEStandard1.IsFinger()

            If nQuality < 0 Then Exit Do
        Loop

        Return bSuccess
    End Function
    ''' <summary>
    ''' Stop is disabled here because it is enabled only while an operation runs.
    ''' </summary>
    Sub EnableButtons(ByRef bOpened As Boolean)
        cmdOpen.Enabled = Not bOpened
        cmdClose.Enabled = bOpened
        cmdEnroll.Enabled = bOpened
        cmdDelete.Enabled = bOpened
        cmdDeleteAll.Enabled = bOpened
        cmdStop.Enabled = False
        txtFingerNum.Enabled = bOpened
    End Sub
    ''' <summary>
    ''' False leaves only Stop enabled; FormClosing reads cmdStop.Enabled to tell that a capture
    ''' loop is running.
    ''' </summary>
    Sub EnableButtonsForOperating(ByRef bEnable As Boolean)
        If bEnable = True Then
            EnableButtons(True)
        Else
            cmdOpen.Enabled = False
            cmdClose.Enabled = False
            cmdEnroll.Enabled = False
            cmdDelete.Enabled = False
            cmdDeleteAll.Enabled = False
            cmdStop.Enabled = True
            txtFingerNum.Enabled = False
        End If

    End Sub

    Sub FrmInscripcionSB1001U_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' The index is passed to Open as the sensor type.
        cmbSensorType.SelectedIndex = 5
        EnableButtons(False)
        Picture1.BackColor = Color.Black
        ' Pinned for the form's life so the device can write at a fixed address.
        gh = GCHandle.Alloc(gImage256, GCHandleType.Pinned)
        addrOf = gh.AddrOfPinnedObject

        gPromptToStopPos = 0

        ' For example, sector 7 gives the file 7.db in the user's temp directory.
        Cls.FileName = My.Computer.FileSystem.SpecialDirectories.Temp & System.IO.Path.DirectorySeparatorChar & Cls.sector.id_sector & ".db"
    End Sub
    Sub Picture1_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles Picture1.Paint
    End Sub
    ''' <summary>
    ''' Each tick moves the offset one step, wrapping to 0 at the prompt's length, and shows the
    ''' prompt minus its first offset characters, four spaces, then the whole prompt, so the text
    ''' scrolls left.
    ''' </summary>
    Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick

        Dim strPromptString As String = "Para detener la operación, haga clic en el botón 'Parar'..."
        gPromptToStopPos = CShort((gPromptToStopPos + 1) Mod Len(strPromptString))
        lblPromptToStop.Text = Strings.Right(strPromptString, Len(strPromptString) - gPromptToStopPos) & "    " & strPromptString

    End Sub
    ''' <summary>
    ''' Overwrites the temp file with the sector's stored database bytes, or creates an empty file
    ''' when there are none, and then opens the device on it.
    ''' </summary>
    Sub cmdOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOpen.Click

        Dim nError As Integer

        If Cls.sector.archivo_huella IsNot Nothing Then
            My.Computer.FileSystem.WriteAllBytes(Cls.FileName, Cls.sector.archivo_huella, False)
        Else
            System.IO.File.Create(Cls.FileName).Dispose()
        End If

        If Len(Cls.FileName) <> 0 Then


            nError = SFEStandard1.Open(Cls.FileName, cmbSensorType.SelectedIndex, 0)
            If nError = 0 Then
                EnableButtons(True)
                MessageBeep(0)
                lblMsg.Text = "Successfully opened!" & Chr(13) & Chr(10) & "Enroll count = " & CStr(SFEStandard1.GetEnrollCount)
                ' A new session starts at finger number 1.
                txtFingerNum.Text = CStr(1)
                SFEStandard1.DotNET()
            Else
                PrintError(nError)
            End If
        End If
    End Sub
    Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

        Dim nError As Integer

        ' Set first so a running polling loop exits at its next pass.
        gStopped = True
        nError = SFEStandard1.Close()
        EnableButtons(False)
        MessageBeep(0)
        lblMsg.Text = "Con éxito cerrado!"
        ' Runs after the device has closed its file.
        Cls.PreservarSector()
    End Sub
    ''' <summary>
    ''' The template ID is the person's id; a CheckFingerNum result of 0 is treated as the finger
    ''' number being taken, so enrollment stops before EnrollStart.
    ''' </summary>
    Sub cmdEnroll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEnroll.Click

        Dim nError, nPrevID, nID As Integer
        Dim bSuccess As Boolean

        nID = CInt(Val(Cls.Personal.id_personal))
        Dim nFingerNum As Integer = CInt(Val(txtFingerNum.Text))

        nError = SFEStandard1.CheckFingerNum(nID, nFingerNum)

        If nError = 0 Then
            MessageBeep(16)
            lblMsg.Text = "Seleccione un numero de dedo diferente!"
            Exit Sub
        End If

        nError = SFEStandard1.EnrollStart()

        If nError < 0 Then
            PrintError(nError)
            Exit Sub
        End If

        EnableButtonsForOperating(False)

        ' Cleared after the buttons lock so an earlier Stop does not end this run.
        gStopped = False

        ' Three samples, numbered 1 to 3 for EnrollNth; any capture, sample or lift failure leaves
        ' bSuccess False, so EnrollEnd is skipped.
        For i As Integer = 1 To 3 Step 1
            lblMsg.Text = "Coloque el dedo en el lector, por favor!"
            bSuccess = CaptureFinger()
            If bSuccess = False Then
                Exit For
            End If

            MessageBeep(-1)

            lblMsg.Text = "Saque por favor el dedo."
            nError = SFEStandard1.EnrollNth(i)
            If nError < 0 Then
                PrintError(nError)
                bSuccess = False
                Exit For
            End If

            bSuccess = WaitForTakeOff()
            If bSuccess = False Then
                Exit For
            End If
        Next i

        If bSuccess = True Then
            ' Commits the merged sample under the person's id and finger number.
            nError = SFEStandard1.EnrollEnd(nID, nFingerNum, nPrevID)

            If nError < 0 Then
                PrintError(nError)
            Else
                MessageBeep(0)
                lblMsg.Text = "Inscripcion exitosa!"
            End If
        End If

        ' Runs on every path after EnrollStart, so the buttons come back after a failure or a
        ' stop.
        EnableButtonsForOperating(True)

    End Sub
    Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click

        Dim nError As Integer


        If MsgBox("¿Seguro que quieres eliminar?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        Else
            ' Val turns non-numeric finger text into 0.
            nError = SFEStandard1.Delete(CInt(Val(Cls.Personal.id_personal)), CInt(Val(txtFingerNum.Text)))
        End If

        If nError < 0 Then
            PrintError(nError)
        Else
            MessageBeep(0)
            lblMsg.Text = "eliminado correctamente!"
        End If

    End Sub
    ''' <summary>
    ''' Clears every template in the opened file and resets the finger number to 1.
    ''' </summary>
    Sub cmdDeleteAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeleteAll.Click

        Dim nError As Integer

        If MsgBox("¿Seguro que quieres eliminar todos?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        Else
            nError = SFEStandard1.DeleteAll()
        End If

        If nError < 0 Then
            PrintError(nError)
        Else
            MessageBeep(0)
            lblMsg.Text = "Con éxito borrado toda la base de datos!"
            txtFingerNum.Text = CStr(1)
        End If
    End Sub
    Sub cmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStop.Click
        ' Only sets the flag; a loop sees it at its next pass after DoEvents.
        gStopped = True
        MessageBeep(0)
        lblMsg.Text = "detenido!"
    End Sub

    Private Sub FrmInscripcionSB1001U_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Refuses to close while an operation runs; otherwise closes the device and releases the
        ' pin.
        If cmdStop.Enabled = True Then
            e.Cancel = True
        Else
            SFEStandard1.Close()
            If gh.IsAllocated Then gh.Free()
        End If
    End Sub
End Class
