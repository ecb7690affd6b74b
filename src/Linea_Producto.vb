Imports System.Data.SqlClient
Imports System.Web.Http

Public Class Linea_Producto
    Inherits ApiController
    Private _id As Integer
    Private _nombre As String
    Private _descripcion As String
    Private _activo As Boolean

    Property id As Integer
        Get
            Return _id
        End Get
        Set(ByVal value As Integer)
            _id = value
        End Set
    End Property

    Property nombre As String
        Get
            Return _nombre
        End Get
        Set(ByVal value As String)
            _nombre = value
        End Set
    End Property

    Property descripcion As String
        Get
            Return _descripcion
        End Get
        Set(ByVal value As String)
            _descripcion = value
        End Set
    End Property
    Property activo As Boolean
        Get
            Return _activo
        End Get
        Set(ByVal value As Boolean)
            _activo = value
        End Set
    End Property

    ''' <summary>
    ''' Because every parameter is optional, the type can be created with no arguments, which leaves
    ''' it inactive.
    ''' </summary>
    Public Sub New(Optional intid As Integer = 0, Optional strNombre As String = Nothing, Optional strDescripcion As String = Nothing, Optional bitActivo As Boolean = False)
        _id = intid
        _nombre = strNombre
        _descripcion = strDescripcion
        _activo = bitActivo
    End Sub

    Public Function listarLineaProducto(Optional Activos As Integer = 0) As List(Of Linea_Producto)
        Dim listLineaProducto As New List(Of Linea_Producto)
        Dim sqlcmd As SqlCommand = New SqlCommand("sp_ListLineaProducto_QV")
        Dim dr As SqlDataReader = Nothing
        Try
            sqlcmd.CommandType = CommandType.StoredProcedure
            ' Activos is passed through unchanged, so which rows 0 or any other value selects is
            ' decided inside the procedure.
            sqlcmd.Parameters.AddWithValue("@ACTIVOS", Activos)
            sqlcmd.Connection = New SqlConnection(ConfigurationManager.ConnectionStrings("db-server").ConnectionString)
            sqlcmd.Connection.Open()
            dr = sqlcmd.ExecuteReader()

            ' A NULL id_LineaProducto makes CInt throw, so a single bad row sends the whole call
            ' to the catch block instead of being skipped.
            While dr.Read()
                ' DBNull.ToString() is empty, so a missing Nombre or Descripcion becomes "-", and a
                ' missing Activo becomes False.
                listLineaProducto.Add(New Linea_Producto(CInt(dr("id_LineaProducto")), IIf(dr("Nombre").ToString() = "", "-", dr("Nombre")),
                                      IIf(dr("Descripcion").ToString() = "", "-", dr("Descripcion")), IIf(dr("Activo").ToString() = "", False, dr("Activo"))))
            End While
            ' The reader is closed before its connection; if a row throws, these closes are
            ' skipped, which is why the catch block repeats them.
            dr.Close()
            sqlcmd.Connection.Close()

        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            If sqlcmd.Connection IsNot Nothing Then sqlcmd.Connection.Close()
            ' Rows already read are dropped, so a failure never returns a partial list.
            listLineaProducto = Nothing
            Return listLineaProducto
        End Try
        Return listLineaProducto
    End Function

   End Class
