Option Strict On
Option Explicit On

Imports System

Namespace My.Resources

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DraveRen.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        ''' <summary>
        '''   Busca una cadena traducida similar a Alta exitosa.
        ''' </summary>
        Friend ReadOnly Property ALTA_EXITOSA() As String
            Get
                Return ResourceManager.GetString("ALTA_EXITOSA", resourceCulture)
            End Get
        End Property

        ''' <summary>
        '''   Busca una cadena traducida similar a Modificación exitosa.
        ''' </summary>
        Friend ReadOnly Property MODIFICACION_EXITOSA() As String
            Get
                Return ResourceManager.GetString("MODIFICACION_EXITOSA", resourceCulture)
            End Get
        End Property

        ''' <summary>
        '''   Busca una cadena traducida similar a Atención
        ''' </summary>
        Friend ReadOnly Property TXT_ATENCION() As String
            Get
                Return ResourceManager.GetString("TXT_ATENCION", resourceCulture)
            End Get
        End Property

        ''' <summary>
        '''   Busca una cadena traducida similar a Error de conexión
        ''' </summary>
        Friend ReadOnly Property TXT_ERROR_CONECTAR() As String
            Get
                Return ResourceManager.GetString("TXT_ERROR_CONECTAR", resourceCulture)
            End Get
        End Property

        ''' <summary>
        '''   Busca una cadena traducida similar a Los datos se guardaron con éxito.
        ''' </summary>
        Friend ReadOnly Property TXT_EXITO_VERIF() As String
            Get
                Return ResourceManager.GetString("TXT_EXITO_VERIF", resourceCulture)
            End Get
        End Property

        ''' <summary>
        '''   Busca una cadena traducida similar a No se pudo identificar la huella.
        ''' </summary>
        Friend ReadOnly Property TXT_IDENTIF_FALLO() As String
            Get
                Return ResourceManager.GetString("TXT_IDENTIF_FALLO", resourceCulture)
            End Get
        End Property

        ''' <summary>
        '''   Busca una cadena traducida similar a Inscripción cancelada.
        ''' </summary>
        Friend ReadOnly Property TXT_INSCRIP_CANCEL() As String
            Get
                Return ResourceManager.GetString("TXT_INSCRIP_CANCEL", resourceCulture)
            End Get
        End Property

        ''' <summary>
        '''   Busca una cadena traducida similar a ¿Desea tomar la huella otra vez para mejorar la calidad?
        ''' </summary>
        Friend ReadOnly Property TXT_MEJORAR_CALIDAD() As String
            Get
                Return ResourceManager.GetString("TXT_MEJORAR_CALIDAD", resourceCulture)
            End Get
        End Property

        ''' <summary>
        '''   Busca una cadena traducida similar a No se pudo generar la plantilla de la huella. Coloque el dedo otra vez.
        ''' </summary>
        Friend ReadOnly Property TXT_NO_GENERAR() As String
            Get
                Return ResourceManager.GetString("TXT_NO_GENERAR", resourceCulture)
            End Get
        End Property

        ''' <summary>
        '''   Busca una cadena traducida similar a Huella tomada. Calidad: 
        ''' </summary>
        Friend ReadOnly Property TXT_OK_CALIDAD() As String
            Get
                Return ResourceManager.GetString("TXT_OK_CALIDAD", resourceCulture)
            End Get
        End Property

        ''' <summary>
        '''   Busca una cadena traducida similar a Coloque el dedo en el lector.
        ''' </summary>
        Friend ReadOnly Property TXT_PONER_DEDO() As String
            Get
                Return ResourceManager.GetString("TXT_PONER_DEDO", resourceCulture)
            End Get
        End Property

        ''' <summary>
        '''   Busca una cadena traducida similar a Retire el dedo del lector.
        ''' </summary>
        Friend ReadOnly Property TXT_RETIRAR_DEDO() As String
            Get
                Return ResourceManager.GetString("TXT_RETIRAR_DEDO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property accept() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("accept", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property add() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("add", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("arrow_down", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_refresh() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("arrow_refresh", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("arrow_right", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("arrow_up", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cal", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CONTROL_PANEL2123213() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CONTROL_PANEL2123213", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cross() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cross", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cross1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cross1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property delete() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("delete", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property disk() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("disk", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property edit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("edit", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property filesave() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("filesave", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property find() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("find", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Fondo_Draveren() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Fondo_Draveren", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property huella_dactilar() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("huella_dactilar", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property kedit1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("kedit1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LanroDex() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LanroDex", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property offline_user() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("offline_user", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property report() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("report", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property table_edit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("table_edit", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TIME_PROPERTIES() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TIME_PROPERTIES", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property user_group() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("user_group", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property usuario() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("usuario", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property zoom() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("zoom", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
