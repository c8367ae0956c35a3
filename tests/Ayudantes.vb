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
    Private ReadOnly atendidas As New HashSet(Of Form)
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
            If Not f.Visible OrElse atendidas.Contains(f) Then Continue For
            If f.GetType.Name = "MessageBoxForm" Then
                atendidas.Add(f)
                Mensajes.Add(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                Dim botones = DirectCast(f.GetType.GetField("msgbox_buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), MessageBoxButtons)
                f.DialogResult = If(botones = MessageBoxButtons.OK, DialogResult.OK, Respuesta)
            ElseIf acciones.ContainsKey(f.GetType) Then
                atendidas.Add(f)
                acciones(f.GetType)(f)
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
