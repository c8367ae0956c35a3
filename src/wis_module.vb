Imports System.IO
Imports System.Runtime.CompilerServices

''' <summary>
''' The enrolled templates of the FP200 reader. Each one is a file "&lt;id_personal&gt;_&lt;dedo&gt;.wfp"
''' in the working directory, as WriteUserData, RegenHuellas and "Actualizar Archivo de Huellas"
''' write them, and GetUserList hands them out one at a time for the driver to verify.
''' </summary>
Module wis_module
    Public EnrlTemplate(160) As Byte
    Public bFinger As Byte
    Public bQuality As Byte
    Public EnrollName As String
    ''' <summary>
    ''' The files still to hand out in the current GetUserList pass; Nothing between passes.
    ''' </summary>
    Private pendientes As Queue(Of String)

    ''' <summary>
    ''' Writes the template into "&lt;UserID&gt;_&lt;Finger&gt;.wfp"; 0 when written.
    ''' </summary>
    Public Function WriteUserData(UserID As Integer, Finger As Integer, Quality As Integer, ByRef Template As Byte) As Integer
        Dim datos(EnrlTemplate.Length - 1) As Byte
        Unsafe.CopyBlockUnaligned(datos(0), Template, CUInt(datos.Length))
        Try
            File.WriteAllBytes(UserID & "_" & Finger & ".wfp", datos)
        Catch ex As Exception
            Return -1
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Copies the next enrolled template into Template, with its person's id and finger, and
    ''' returns 0; once every file was handed out it returns 1, and the next call starts again.
    ''' </summary>
    Public Function GetUserList(ByRef UserID As String, ByRef UserFinger As Byte, ByRef Finger As Byte, ByRef Quality As Byte, ByRef Template As Byte, Opcion As Integer) As Integer
        If pendientes Is Nothing Then pendientes = New Queue(Of String)(Directory.GetFiles(".", "*_*.wfp"))
        While pendientes.Count > 0
            Dim archivo As String = pendientes.Dequeue
            Dim partes As String() = Path.GetFileNameWithoutExtension(archivo).Split("_"c)
            If partes.Length = 2 AndAlso IsNumeric(partes(0)) AndAlso IsNumeric(partes(1)) Then
                Dim datos(EnrlTemplate.Length - 1) As Byte
                Dim leidos As Byte() = File.ReadAllBytes(archivo)
                Array.Copy(leidos, datos, Math.Min(leidos.Length, datos.Length))
                Unsafe.CopyBlockUnaligned(Template, datos(0), CUInt(datos.Length))
                UserID = partes(0)
                UserFinger = CByte(partes(1))
                Finger = UserFinger
                Return 0
            End If
        End While
        pendientes = Nothing
        Return 1
    End Function
End Module
