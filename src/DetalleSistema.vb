Public Class DetalleSistema
    Dim vCodigo, vNombre As String
    Public Property CodigoSistema() As String
        Get
            Return vCodigo
        End Get
        Set(ByVal Value As String)
            vCodigo = Value
        End Set
    End Property
    Public Property NombreSistema() As String
        Get
            Return vNombre
        End Get
        Set(ByVal Value As String)
            vNombre = Value
        End Set
    End Property
    Dim vUbicacion As String
    Public Property Ubicacion() As String
        Get
            Return vUbicacion
        End Get
        Set(ByVal Value As String)
            vUbicacion = Value
        End Set
    End Property
    Private instancias As System.Collections.ArrayList
    ''' <summary>
    ''' Each new instance adds itself to its own list, which is released with the record.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' The list is created on construction.
        If instancias Is Nothing Then
            instancias = New System.Collections.ArrayList
        End If
        instancias.Add(Me)
    End Sub
End Class
