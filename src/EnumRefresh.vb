''' <summary>
''' Marks a cached property of ClsEnumerados; Clean clears it only when isRefresh is True.
''' </summary>
<AttributeUsage(AttributeTargets.Property)>
Public Class EnumRefresh
    Inherits Attribute

    Public ReadOnly Property isRefresh As Boolean

    Public Sub New(isRefresh As Boolean)
        _isRefresh = isRefresh
    End Sub
End Class
