' Shared helpers for a Windows Forms app: time conversions, a month table, writers for application
' settings, picking and resizing images, converting images to and from bytes, filtering keystrokes
' for decimal text boxes, managing MDI child forms and a ClickOnce update check. Both contDecimal
' overloads apply the same key filter and call ControlarCantDecimales to stop input once two
' digits follow the comma. loadForm depends on MdiPrincipal to find the open MDIDraveRen
' container. The setting writers assign My.Settings values without saving them; CheckForUpdateDue
' is the only member here that calls Save.
Imports System.IO
Imports MySql.Data.MySqlClient
Imports System.Deployment.Application
Public Class FuncUtiles
    ''' <summary>
    ''' Negative minutes give a negative span; for example, 90 gives 01:30:00.
    ''' </summary>
    Public Shared Function Minutos2Hs(Minutos As Integer) As TimeSpan
        Return TimeSpan.FromMinutes(Minutos)
    End Function

    ''' <summary>
    ''' Seconds and the date part are dropped; for example, 14:35 gives 14*60+35 = 875.
    ''' </summary>
    Public Shared Function Hs2Minutos(Horas As DateTime) As Integer
        Return (Horas.Hour * 60) + Horas.Minute
    End Function
    ''' <summary>
    ''' Columns added by name only default to String, so "nro" holds the text "1" to "12" and sorts
    ''' as text, not as numbers.
    ''' </summary>
    Public Shared Function getMeses() As DataTable
        Dim mydt As New DataTable

        mydt.Columns.Add("nro")
        mydt.Columns.Add("mes")

        mydt.Rows.Add("1", "Enero")
        mydt.Rows.Add("2", "Febrero")
        mydt.Rows.Add("3", "Marzo")
        mydt.Rows.Add("4", "Abril")
        mydt.Rows.Add("5", "Mayo")
        mydt.Rows.Add("6", "Junio")
        mydt.Rows.Add("7", "Julio")
        mydt.Rows.Add("8", "Agosto")
        mydt.Rows.Add("9", "Septiembre")
        mydt.Rows.Add("10", "Octubre")
        mydt.Rows.Add("11", "Noviembre")
        mydt.Rows.Add("12", "Diciembre")
        Return mydt
    End Function


    ''' <summary>
    ''' The property has no declared type, so value arrives as Object and is converted when assigned
    ''' to the setting.
    ''' </summary>
    Public Shared WriteOnly Property setConfigDbDomain
        Set(ByVal value)
            My.Settings.DbDomain = value
        End Set
    End Property
    ''' <summary>
    ''' Reads the database server's clock, not the local one; the connection must already be open,
    ''' and the scalar must come back as a TimeSpan for the cast to succeed.
    ''' </summary>
    Public Shared ReadOnly Property getTime(conn As MySqlConnection) As String
        Get
            Dim command As New MySqlCommand
            With command
                .Connection = conn
                .CommandText = "SELECT TIME(NOW())"
                Return CType(.ExecuteScalar, TimeSpan).ToString
            End With
        End Get
    End Property
    ''' <summary>
    ''' Each read opens a file dialog and returns Nothing on cancel. The result is always stretched
    ''' to a fixed size without keeping the aspect ratio: 1000x800 becomes 320x240, 800x1000 becomes
    ''' 240x320, and a square image is treated as landscape.
    ''' </summary>
    Public Shared ReadOnly Property NewImage() As Image
        Get
            Using Manager As New OpenFileDialog
                Dim Imagen As Image
                Dim ancho As Integer
                Dim alto As Integer
                Dim BitMapNuevo As Bitmap
                With Manager
                    .Title = "Selecccionar la imagen"
                    .Filter = "Imágenes soportadas|*.jpg;*.jpeg;*.png;*.gif;*.tif;*.bmp;*.ico|Imagen JPG - JPEG|*.jpg|PNG - Portable Network Graphics|*.png|GIF - Graphics Interchange Format|*.gif|Todos (*.*)|*.*"
                    .FileName = ""
                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Imagen = Image.FromFile(.FileName)
                        If Imagen.Height > Imagen.Width Then
                            alto = 320
                            ancho = 240
                        Else
                            ancho = 320
                            alto = 240
                        End If
                        BitMapNuevo = New Bitmap(Imagen, ancho, alto)
                        ' Image.FromFile keeps the file locked until the image is disposed; the
                        ' resized Bitmap is a separate copy, so it stays usable.
                        Imagen.Dispose()
                        Return BitMapNuevo
                    Else
                        Return Nothing
                    End If
                End With
            End Using
        End Get

    End Property
    ''' <summary>
    ''' Only assigns the setting; it persists only if My.Settings.Save is called later.
    ''' </summary>
    Public Shared WriteOnly Property IdSector As Integer
        Set(value As Integer)
            My.Settings.IdSector = value
        End Set
    End Property
    Public Shared WriteOnly Property Local As Boolean
        Set(value As Boolean)
            My.Settings.local = value
        End Set
    End Property
    ''' <summary>
    ''' Intended for a KeyPress handler: the returned char is the one to accept, and Chr(0) means
    ''' reject. A leading "-" is allowed only while the box is empty, "." is turned into ",", and a
    ''' second comma is refused. For example, with text "12,34", typing "5" returns Chr(0).
    ''' </summary>
    Public Shared Function contDecimal(Control As TextBox, Caracter As Char, Optional SoloInt As Boolean = False) As Char
        Dim Letra As Char
        Dim ContComas As Int16
        If Not Caracter = Chr(8) Then
            If (Control.Text.Length = 0) And Caracter = "-" Then
                Return Caracter
            End If
            If Caracter = "." Then Caracter = ","
            If Not (IsNumeric(Caracter) Or Caracter = ",") Then Caracter = Chr(0)

            If Caracter = "," Then
                For I As Int16 = 1 To Control.Text.Length
                    Letra = Control.Text(I - 1)
                    If Letra = "," Then
                        ContComas += 1
                        Exit For
                    End If
                Next
                If ContComas >= 1 Then Caracter = Chr(0)
            End If
            If ControlarCantDecimales(Control.Text, 2) Then
                Caracter = Chr(0)
            End If
            ' Clearing the selection here lets a typed character replace it; this happens whether
            ' or not the key was accepted.
            If Control.SelectedText.Length > 0 Then
                Control.SelectedText = ""
            End If
        Else
            ' Backspace passes through unchanged, after deleting any selected text.
            Control.SelectedText = ""
        End If
        ' Runs after the other checks, so in integer-only mode a comma is always refused, even the
        ' first one.
        If SoloInt Then
            If Caracter = "," Then
                Caracter = Chr(0)
            End If
        End If
        Return Caracter
    End Function
    ''' <summary>
    ''' Same filter as the TextBox overload, except that it has no special case for a leading minus
    ''' sign.
    ''' </summary>
    Public Shared Function contDecimal(Control As ToolStripTextBox, Caracter As Char, Optional SoloInt As Boolean = False) As Char
        Dim Letra As Char
        Dim ContComas As Int16
        If Not Caracter = Chr(8) Then
            If Caracter = "." Then Caracter = ","
            If Not (IsNumeric(Caracter) Or Caracter = ",") Then Caracter = Chr(0)

            If Caracter = "," Then
                For I As Int16 = 1 To Control.Text.Length
                    Letra = Control.Text(I - 1)
                    If Letra = "," Then
                        ContComas += 1
                        Exit For
                    End If
                Next
                If ContComas >= 1 Then Caracter = Chr(0)
            End If
            If ControlarCantDecimales(Control.Text, 2) Then
                Caracter = Chr(0)
            End If
            If Control.SelectedText.Length > 0 Then
                Control.SelectedText = ""
            End If
        Else
            Control.SelectedText = ""
        End If
        If SoloInt Then
            If Caracter = "," Then
                Caracter = Chr(0)
            End If
        End If
        Return Caracter
    End Function
    ''' <summary>
    ''' Splits on commas and checks the text after the first comma. "3,5" gives False and "3,50"
    ''' gives True. Text with no comma has no ary(1), so the caught exception yields False.
    ''' </summary>
    Private Shared Function ControlarCantDecimales(strNumero As String, cantdec As Integer) As Boolean
        Dim ary(2) As String
        ary = strNumero.Split(",")
        Try
            If ary(1).Length >= 2 Then
                Return True
            Else
                Return False
            End If
        Catch ex As IndexOutOfRangeException
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Encodes to PNG through a temporary file. The Finally block deletes that file even when
    ''' saving or reading fails.
    ''' </summary>
    Public Shared Function Image2Bytes(ByVal img As Image) As Byte()
        'Funcion que convierte una imagen en bytes
        Dim CaminoArch As String = Path.GetTempFileName
        Try
            Using Flujo As New FileStream(CaminoArch, FileMode.OpenOrCreate, FileAccess.ReadWrite)
                img.Save(Flujo, Imaging.ImageFormat.Png)
                ' After Save the position sits at the end, so the stream is rewound before it is
                ' read back.
                Flujo.Position = 0
                Dim Fin As Integer = Flujo.Length
                Dim bytImagen(Fin - 1) As Byte
                Flujo.Read(bytImagen, 0, Fin)
                Flujo.Close()
                Return bytImagen
            End Using
        Finally
            File.Delete(CaminoArch)
        End Try
    End Function
    ''' <summary>
    ''' Returns Nothing for Nothing input, and also for bytes that cannot be decoded, because the
    ''' exception is swallowed.
    ''' </summary>
    Public Shared Function Bytes2Image(ByVal bytes As Byte()) As Image
        'Funcion que convierte bytes en una imagen
        If bytes Is Nothing Then Return Nothing
        ' The stream is not disposed because a Bitmap built from a stream needs that stream open
        ' for the image's lifetime.
        Dim Flujo As New MemoryStream(bytes)
        Dim bm As Bitmap = Nothing
        Try
            bm = New Bitmap(Flujo)
        Catch ex As Exception

        End Try
        Return bm
    End Function
    ''' <summary>
    ''' Returns Nothing when no MDIDraveRen form is open.
    ''' </summary>
    Public Shared Function MdiPrincipal() As Form
        Return Application.OpenForms.OfType(Of MDIDraveRen).FirstOrDefault
    End Function
    ''' <summary>
    ''' If a child of the same type is already open, that child is focused, the passed form is
    ''' disposed and Nothing is returned; callers should not use the passed instance afterwards. If
    ''' no container is found, the loop throws, a message is shown and Nothing is returned.
    ''' </summary>
    Public Shared Function loadForm(ByVal ChildForm As Form) As Form
        Try
            Dim varChildForm As Form = Nothing
            Dim mdiContenedor As Form
            mdiContenedor = MdiPrincipal()

            For Each varChildForm In mdiContenedor.MdiChildren
                ' IsInstanceOfType also matches open forms whose type derives from the passed
                ' form's type.
                If ChildForm.[GetType]().IsInstanceOfType(varChildForm) Then
                    'form Is already open, just select it
                    varChildForm.[Select]()
                    ChildForm.Dispose()
                    Return Nothing
                End If
            Next

            ChildForm.MdiParent = mdiContenedor

            ChildForm.Show()
            Return ChildForm
        Catch ex As Exception
            MessageBox.Show("Atencion el sistema se cerrara" + vbCrLf + ex.Message, "Atencion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Always returns False outside a ClickOnce deployment. Days truncates, so 3 days and 23 hours
    ''' still counts as 3 and does not pass the "&gt; 3" test.
    ''' </summary>
    Public Shared Function CheckForUpdateDue() As Boolean
        Dim Due As Boolean = False
        ' check only if the app has been deployed and installed via ClickOnce
        If System.Deployment.Application.ApplicationDeployment.IsNetworkDeployed Then
            ' get a reference to the current deployment
            Dim cd As ApplicationDeployment = ApplicationDeployment.CurrentDeployment
            ' check whether more than 3 days have passed since the last update check
            If (System.DateTime.Now - cd.TimeOfLastUpdateCheck).Days > 3 Then
                Due = True
            End If
            ' The new version is stored and saved, so a version change makes this return True only
            ' on the first check after the change.
            If cd.CurrentVersion.ToString <> My.Settings.version Then
                Due = True
                My.Settings.version = (cd.CurrentVersion.ToString)
                My.Settings.Save()
            End If
        End If

        Return Due
    End Function

End Class
