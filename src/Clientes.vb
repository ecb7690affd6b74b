Imports System.Data.SqlClient
Imports System.Web.Http

''' <summary>
''' A corporate client's employee, as sp_ListClientes lists them. The pages bind the list by id and
''' str_fullName and copy the e-mail, employee code and cost centre into the passenger rows.
''' </summary>
Public Class Clientes
    Inherits ApiController
    Private _id As Integer
    Private _str_fullName As String
    Private _str_emailCorp_1 As String
    Private _str_codEmpleado As String
    Private _str_ccEmpleado As String

    Property id As Integer
        Get
            Return _id
        End Get
        Set(ByVal value As Integer)
            _id = value
        End Set
    End Property

    Property str_fullName As String
        Get
            Return _str_fullName
        End Get
        Set(ByVal value As String)
            _str_fullName = value
        End Set
    End Property

    Property str_emailCorp_1 As String
        Get
            Return _str_emailCorp_1
        End Get
        Set(ByVal value As String)
            _str_emailCorp_1 = value
        End Set
    End Property

    Property str_codEmpleado As String
        Get
            Return _str_codEmpleado
        End Get
        Set(ByVal value As String)
            _str_codEmpleado = value
        End Set
    End Property

    Property str_ccEmpleado As String
        Get
            Return _str_ccEmpleado
        End Get
        Set(ByVal value As String)
            _str_ccEmpleado = value
        End Set
    End Property

    ''' <summary>
    ''' Every parameter is optional: the pages pass none, to call listarClientes, which passes the five
    ''' values that the pages read.
    ''' </summary>
    Public Sub New(Optional intId As Integer = 0, Optional strFullName As String = Nothing, Optional strEmailCorp_1 As String = Nothing,
                   Optional strCodEmpleado As String = Nothing, Optional strCcEmpleado As String = Nothing)
        _id = intId
        _str_fullName = strFullName
        _str_emailCorp_1 = strEmailCorp_1
        _str_codEmpleado = strCodEmpleado
        _str_ccEmpleado = strCcEmpleado
    End Sub

    ''' <summary>
    ''' A zero corporate or client id lists them all; on any failure the result is Nothing.
    ''' </summary>
    Public Function listarClientes(Optional idCorp As Integer = 0, Optional idCliente As Integer = 0) As List(Of Clientes)
        Dim listClientes As New List(Of Clientes)
        Dim sqlcmd As SqlCommand = New SqlCommand("sp_ListClientes")
        Dim dr As SqlDataReader = Nothing
        Try
            sqlcmd.CommandType = CommandType.StoredProcedure
            sqlcmd.Parameters.AddWithValue("@ID_CORP", idCorp)
            sqlcmd.Parameters.AddWithValue("@ID_CLIENTE", idCliente)
            sqlcmd.Connection = New SqlConnection(ConfigurationManager.ConnectionStrings("db01").ConnectionString)
            sqlcmd.Connection.Open()
            dr = sqlcmd.ExecuteReader()

            While dr.Read()
                listClientes.Add(New Clientes(intId:=CInt(dr("id_Cliente")), strFullName:=dr("Nombre").ToString() & " " & dr("Apellido").ToString(),
                                              strEmailCorp_1:=dr("Email_Corp1").ToString(), strCodEmpleado:=dr("Cod_Empleado").ToString(),
                                              strCcEmpleado:=dr("Centro_Costo").ToString()))
            End While
            dr.Close()
            sqlcmd.Connection.Close()

        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            If sqlcmd.Connection IsNot Nothing Then sqlcmd.Connection.Close()
            listClientes = Nothing
            Return listClientes
        End Try
        Return listClientes
    End Function

End Class
