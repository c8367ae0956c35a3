Imports System.Reflection
Imports MySql.Data.MySqlClient

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the modal windows that the code under test opens: every message box is recorded and
''' closed with Respuesta, and a window of a type given to Al gets its action run once shown.
''' </summary>
Friend Class Dialogos
    Implements IDisposable

    Private WithEvents reloj As New Timer With {.Interval = 50}
    Private ReadOnly acciones As New Dictionary(Of Type, Action(Of Form))
    Private ReadOnly atendidas As New Dictionary(Of Form, Date)
    Public ReadOnly Mensajes As New List(Of String)
    Public Respuesta As DialogResult = DialogResult.Yes

    Public Sub New()
        reloj.Start()
    End Sub

    Public Sub Al(Of T As Form)(accion As Action(Of T))
        acciones(GetType(T)) = Sub(f) accion(DirectCast(f, T))
    End Sub

    Private Sub reloj_Tick(sender As Object, e As EventArgs) Handles reloj.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If Not f.Visible Then Continue For
            If atendidas.ContainsKey(f) Then
                ' A window its action left open would hold the test forever.
                If f.Modal AndAlso Now - atendidas(f) > TimeSpan.FromSeconds(60) Then
                    Mensajes.Add("Sin cerrar: " & f.GetType.Name)
                    f.Close()
                End If
                Continue For
            End If
            If f.GetType.Name = "MessageBoxForm" Then
                atendidas(f) = Now
                Mensajes.Add(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                Dim botones = DirectCast(f.GetType.GetField("msgbox_buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), MessageBoxButtons)
                f.DialogResult = If(botones = MessageBoxButtons.OK, DialogResult.OK, Respuesta)
            ElseIf acciones.ContainsKey(f.GetType) Then
                atendidas(f) = Now
                ' Run outside this tick, so that the timer answers the windows the action opens.
                Dim accion = acciones(f.GetType)
                f.BeginInvoke(Sub() accion(f))
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        reloj.Dispose()
    End Sub
End Class

''' <summary>
''' Reads and writes the test database directly, beside the program's own connection.
''' </summary>
Friend Module Bd
    Private Function Comando(sql As String, valores As Object()) As MySqlCommand
        Dim conn As New MySqlConnection("server=localhost;database=draveren;user id=app_user;password=<DB_PASSWORD>;Allow User Variables=True")
        conn.Open()
        Dim cmd As New MySqlCommand(sql, conn)
        For i As Integer = 0 To valores.Length - 1
            cmd.Parameters.AddWithValue("?p" & i, valores(i))
        Next
        Return cmd
    End Function

    Public Function Ejecutar(sql As String, ParamArray valores As Object()) As Long
        Using cmd = Comando(sql, valores), conn = cmd.Connection
            cmd.ExecuteNonQuery()
            Return cmd.LastInsertedId
        End Using
    End Function

    Public Function Escalar(sql As String, ParamArray valores As Object()) As Object
        Using cmd = Comando(sql, valores), conn = cmd.Connection
            Return cmd.ExecuteScalar
        End Using
    End Function

    Public Function Tabla(sql As String, ParamArray valores As Object()) As DataTable
        Using cmd = Comando(sql, valores), conn = cmd.Connection
            Dim dt As New DataTable
            Call New MySqlDataAdapter(cmd).Fill(dt)
            Return dt
        End Using
    End Function

    ''' <summary>
    ''' A name that no earlier run left in the database.
    ''' </summary>
    Public Function Unico(prefijo As String) As String
        Return prefijo & Guid.NewGuid.ToString("N").Substring(0, 6).ToUpper
    End Function
End Module

Friend Module Miembros
    ''' <summary>
    ''' A Friend control of a form, by its name, where the form's type is known only at run time.
    ''' </summary>
    Public Function Miembro(Of T)(objeto As Object, nombre As String) As T
        Return objeto.GetType.GetProperty(nombre, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(objeto)
    End Function
End Module

''' <summary>
''' Rows that a test starts from, each with a name of its own.
''' </summary>
Friend Module Datos
    Public Function Sector(Optional tipoLector As String = "FP200") As Integer
        Return Bd.Ejecutar("INSERT INTO sector (nombre, tipo_lector) VALUES (?p0, ?p1)", Unico("SECTOR"), tipoLector)
    End Function

    Public Function Categoria() As Integer
        Return Bd.Ejecutar("INSERT INTO categoria (descripcion) VALUES (?p0)", Unico("CATEGORIA"))
    End Function

    Public Function TipoPersonal() As Integer
        Return Bd.Ejecutar("INSERT INTO tipo_personal (descripcion) VALUES (?p0)", Unico("TIPO"))
    End Function

    Public Function Persona(idSector As Integer, Optional idCategoria As Integer = 0, Optional idTipo As Integer = 0) As Integer
        Return Bd.Ejecutar("INSERT INTO personal (nya, sucursal, legajo, dni, id_sector, id_categoria, id_tipo_personal) VALUES (?p0, 1, 1, ?p1, ?p2, ?p3, ?p4)",
                           Unico("PERSONA "), New Random().Next(10000000, 99999999), idSector, idCategoria, idTipo)
    End Function
End Module

''' <summary>
''' The finger on the readers' sensor: the content of the file that DRAVEREN_DEDO names.
''' </summary>
Friend Module Sensor
    Private ReadOnly archivo As String = IO.Path.Combine(IO.Path.GetTempPath, "draveren_dedo_test")

    Public Sub Dedo(contenido As String)
        IO.File.WriteAllText(archivo, contenido)
        Environment.SetEnvironmentVariable("DRAVEREN_DEDO", archivo)
    End Sub

    Public Sub Retirar()
        IO.File.Delete(archivo)
    End Sub

    ''' <summary>
    ''' The FP200 template of a finger, as the reader makes it.
    ''' </summary>
    Public Function Plantilla(contenido As String) As Byte()
        Dim buffer(160) As Byte
        Dedo(contenido)
        bas.WIS_InitCapture(1)
        bas.WIS_Capture(1, 0)
        bas.WIS_CreateTemplate(1, buffer(0))
        bas.WIS_EndCapture(1)
        Return buffer
    End Function

    ''' <summary>
    ''' An empty working directory, where the FP200 template files are written.
    ''' </summary>
    Public Sub DirectorioNuevo()
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath, Unico("draveren_"))
        IO.Directory.CreateDirectory(dir)
        Environment.CurrentDirectory = dir
    End Sub
End Module

''' <summary>
''' Puts a finger on the sensor and takes it off again every few tenths of a second, as the
''' SB1001U enrolment asks between its three captures.
''' </summary>
Friend Class DedoIntermitente
    Implements IDisposable

    Private WithEvents reloj As New Timer With {.Interval = 150}
    Private ReadOnly contenido As String
    Private puesto As Boolean

    Public Sub New(contenido As String)
        Me.contenido = contenido
        Sensor.Retirar()
        reloj.Start()
    End Sub

    Private Sub reloj_Tick(sender As Object, e As EventArgs) Handles reloj.Tick
        puesto = Not puesto
        If puesto Then Sensor.Dedo(contenido) Else Sensor.Retirar()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        reloj.Dispose()
        Sensor.Retirar()
    End Sub
End Class

Friend Module Ventanas
    ''' <summary>
    ''' Shows a window and answers the messages its Load shows, as on data a test does not expect.
    ''' </summary>
    Public Sub Mostrar(f As Form)
        Using New Dialogos
            f.Show()
        End Using
    End Sub
End Module
