''' <summary>
''' Holds a system's code, name and location as strings, with each property storing and returning
''' its value unchecked, so any value not yet assigned reads as Nothing.
''' </summary>
Public Class DetalleSistema
    ''' <summary>
    ''' Backing fields for CodigoSistema and NombreSistema, declared together in one statement.
    ''' </summary>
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
    ''' <summary>
    ''' Backing field for Ubicacion.
    ''' </summary>
    Dim vUbicacion As String
    Public Property Ubicacion() As String
        Get
            Return vUbicacion
        End Get
        Set(ByVal Value As String)
            vUbicacion = Value
        End Set
    End Property
End Class
