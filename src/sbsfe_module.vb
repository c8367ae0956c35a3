' Provides a cursor-position import from user32, managed wrappers with Win32-style names, a few
' API constants, and module-wide globals.
Imports System.Runtime.InteropServices
Module sbsfe_module

#Region "Declaraciones API"

    Public Structure POINTAPI
        Dim x As Integer
        Dim y As Integer
    End Structure

    Function GetTickCount() As Integer
        Return Environment.TickCount
    End Function
    Sub Sleep(ByVal dwMilliseconds As Integer)
        Threading.Thread.Sleep(dwMilliseconds)
    End Sub
    ''' <summary>
    ''' wType is ignored and the result is always 1.
    ''' </summary>
    Function MessageBeep(ByVal wType As Integer) As Integer
        Beep()
        Return 1
    End Function
    Declare Function GetCursorPos Lib "user32" (ByRef lpPoint As POINTAPI) As Integer

    Public Const DIB_RGB_COLORS As Short = 0 '  color table in RGBs
    Public Const COLORONCOLOR As Short = 3
    Public Const SRCCOPY As Integer = &HCC0020 '  dest = source
    Public Const MB_ICONHAND As Integer = &H10
    Public Const MB_OK As Integer = &H0

#End Region

    Public gTemplate(0 To 351) As Integer
    ''' <summary>
    ''' Bounds are inclusive, so these arrays hold 352 and 16385 elements.
    ''' </summary>
    Public gImage256(0 To 16384) As Integer
    Public gStopped As Boolean
    Public gPromptToStopPos As Int16
End Module
