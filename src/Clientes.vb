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
    ''' Every parameter is optional, in the order of the client record; the pages pass all 55 or
    ''' none. Only the values that the pages read are kept.
    ''' </summary>
    Public Sub New(Optional intId As Integer = 0, Optional strNombre As String = Nothing, Optional strApellido As String = Nothing,
                   Optional strFullName As String = Nothing, Optional strCedula As String = Nothing, Optional strRif As String = Nothing,
                   Optional strSexo As String = Nothing, Optional strEstCivil As String = Nothing, Optional strFecNcmnto As String = Nothing,
                   Optional strDireccion As String = Nothing, Optional strTlf_1 As String = Nothing, Optional strTlf_2 As String = Nothing,
                   Optional strEmailPers_1 As String = Nothing, Optional strEmailPers_2 As String = Nothing, Optional strCargo As String = Nothing,
                   Optional strCodDpto As String = Nothing, Optional intIdCorp As Integer = 0, Optional strEmailCorp_1 As String = Nothing,
                   Optional strEmailCorp_2 As String = Nothing, Optional strCodEmpleado As String = Nothing, Optional strCcEmpleado As String = Nothing,
                   Optional intIdCC As Integer = 0, Optional intIdTipoClnt As Integer = 0, Optional intIdTipoPax As Integer = 0,
                   Optional strTipoDoc As String = Nothing, Optional strPasaporte As String = Nothing, Optional strFecVncPpt As String = Nothing,
                   Optional strObservaciones As String = Nothing, Optional strTrato As String = Nothing, Optional bitAprueba As Boolean = False,
                   Optional strRegistro As String = Nothing, Optional strFecRegistro As String = Nothing, Optional intIdAprueba As Integer = 0,
                   Optional strNotas As String = Nothing, Optional bitActivo As Boolean = False, Optional strEditReg As String = Nothing,
                   Optional strFecEditReg As String = Nothing, Optional strCodFact As String = Nothing, Optional strCorp As String = Nothing,
                   Optional strCorpRs As String = Nothing, Optional bitTitular As Boolean = False, Optional bitViajero As Boolean = False,
                   Optional intIdQv As Integer = 0, Optional strAerolineaPref As String = Nothing, Optional strAsientoPref As String = Nothing,
                   Optional strComidaPref As String = Nothing, Optional strHotelPref As String = Nothing, Optional strMillas As String = Nothing,
                   Optional strVisa As String = Nothing, Optional strFecVncVisa As String = Nothing, Optional strContactoEmerg As String = Nothing,
                   Optional strTlfEmerg As String = Nothing, Optional intIdRol As Integer = 0, Optional intIdUserB2C As Integer = 0,
                   Optional bitUserB2C As Boolean = False)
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
