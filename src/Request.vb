Imports System.Data.SqlClient
Imports System.Web.Script.Serialization
Imports System.Web.Http
Imports System.Net.Http
Imports System.Net.Http.Headers
''' <summary>
''' Each public method works on its own: it builds a SqlCommand for one stored procedure, opens a
''' new connection from the "db01" connection string, runs the procedure and closes the connection
''' again. No field or connection is shared between calls, so the methods can be called in any
''' order. Listing methods return a DataTable, or Nothing if any exception occurs. Registering and
''' updating methods return an integer code read from an output parameter, or -1 if any exception
''' occurs.
''' </summary>
Public Class Request
    Inherits System.Web.Http.ApiController

    Public Function ListarAeropuertos(Optional intTipoList As Integer = 0) As DataTable
        Dim objConsulta As New DataTable
        Dim cmd As New SqlCommand("sp_ListAeropuertos")
        Try
            cmd.CommandType = CommandType.StoredProcedure
            ' Parameters are added before the connection is assigned; the order does not matter,
            ' because they only have to exist when the command runs.
            cmd.Parameters.AddWithValue("@TIPO", intTipoList)
            cmd.Connection = New SqlConnection(ConfigurationManager.ConnectionStrings("db01").ConnectionString)
            cmd.Connection.Open()
            ' ExecuteNonQuery runs the procedure and discards any rows it returns; Fill below runs
            ' the same command again to load the rows. Any side effect of the procedure therefore
            ' happens twice per call.
            cmd.ExecuteNonQuery()
            Dim da As New SqlDataAdapter(cmd)
            ' Fill uses the command's connection, which is already open, and SqlDataAdapter leaves
            ' an open connection open, so the explicit Close after the Try block is still
            ' required.
            da.Fill(objConsulta)
        Catch ex As Exception
            cmd.Connection.Close()
            ' Returning Nothing here, rather than an empty table, is what lets callers tell a
            ' failed query from a query that matched no rows.
            objConsulta = Nothing
            Return objConsulta
        End Try
        ' This Close runs only on the success path; the Catch block closes the connection itself
        ' before it returns early.
        cmd.Connection.Close()
        Return objConsulta
    End Function
    ''' <summary>
    ''' This takes no parameters, so every call asks the procedure for the same list; the error
    ''' handling and the Nothing-on-failure contract match ListarAeropuertos.
    ''' </summary>
    Public Function ListarClaseVuelos() As DataTable
        Dim objConsulta As New DataTable
        Dim cmd As New SqlCommand("sp_ListClaseVuelos")
        Try
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = New SqlConnection(ConfigurationManager.ConnectionStrings("db01").ConnectionString)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(objConsulta)
        Catch ex As Exception
            cmd.Connection.Close()
            objConsulta = Nothing
            Return objConsulta
        End Try
        cmd.Connection.Close()
        Return objConsulta
    End Function
    Public Function ListarAerolineas(Optional id As Integer = 0) As DataTable
        Dim objConsulta As New DataTable
        Dim cmd As New SqlCommand("sp_ListAerolineas")
        Try
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@IDLA", id)
            cmd.Connection = New SqlConnection(ConfigurationManager.ConnectionStrings("db01").ConnectionString)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(objConsulta)
        Catch ex As Exception
            cmd.Connection.Close()
            objConsulta = Nothing
            Return objConsulta
        End Try
        cmd.Connection.Close()
        Return objConsulta
    End Function
    ''' <summary>
    ''' This shares sp_ListHoteles with listarHotelxCiudad. The two methods differ only in the mode
    ''' flag they send: this one sends BIT_CIUDADXHOTEL, and the other sends BIT_HOTELXCIUDAD plus a
    ''' CIUDAD filter. The BIT_NACIONAL and BIT_INTERNACIONAL flags are passed through unchanged,
    ''' both False by default.
    ''' </summary>
    Public Function listarCiudadxHotel(Optional bitCiudadxHotel As Boolean = True, Optional bitNacional As Boolean = False, Optional bitInternacional As Boolean = False) As DataTable
        Dim objCiudad As New DataTable
        Dim cmd As New SqlCommand("sp_ListHoteles")
        Try
            cmd.CommandType = CommandType.StoredProcedure
            '------------------------------------
            cmd.Parameters.AddWithValue("BIT_CIUDADXHOTEL", bitCiudadxHotel)
            cmd.Parameters.AddWithValue("BIT_NACIONAL", bitNacional)
            cmd.Parameters.AddWithValue("BIT_INTERNACIONAL", bitInternacional)
            '------------------------------------
            cmd.Connection = New SqlConnection(ConfigurationManager.ConnectionStrings("db01").ConnectionString)
            cmd.Connection.Open()
            ' As in the other listing methods, the procedure runs once here and again inside Fill.
            cmd.ExecuteNonQuery()
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(objCiudad)
            ' Unlike its neighbours, this method closes the connection inside the Try, so the
            ' final Return has no Close before it. If Fill throws, the Catch block does the
            ' closing instead.
            cmd.Connection.Close()
        Catch ex As Exception
            cmd.Connection.Close()
            objCiudad = Nothing
            Return objCiudad
        End Try
        Return objCiudad
    End Function
    ''' <summary>
    ''' This is an overload of the parameterless ListarTipoHabitacion further down. A call with no
    ''' arguments binds to that parameterless overload, because Visual Basic prefers a candidate
    ''' that needs no default values, so this one is chosen only when an argument is passed.
    ''' </summary>
    Public Function ListarTipoHabitacion(Optional id As Integer = 0) As DataTable
        Dim objConsulta As New DataTable
        Dim cmd As New SqlCommand("sp_ListTipoHabitacion")
        Try
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = New SqlConnection(ConfigurationManager.ConnectionStrings("db01").ConnectionString)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(objConsulta)
        Catch ex As Exception
            cmd.Connection.Close()
            objConsulta = Nothing
            Return objConsulta
        End Try
        cmd.Connection.Close()
        Return objConsulta
    End Function
    ''' <summary>
    ''' Every argument is optional, so a call can omit any of them. Integers then default to 0,
    ''' flags to False, and strings to Nothing.
    ''' </summary>
    Public Function Registrar_SolicitudCorp(Optional idTipoSolctd As Integer = 0,
                                            Optional idCorp As Integer = 0,
                                            Optional idSolicitante As Integer = 0,
                                            Optional strRegistro As String = Nothing,
                                            Optional idStatus As Integer = 0,
                                            Optional idOrigen As Integer = 0,
                                            Optional idDestino As Integer = 0,
                                            Optional FechaSalida As String = Nothing,
                                            Optional FechaLlegada As String = Nothing,
                                            Optional idLa As Integer = 0,
                                            Optional idClase As Integer = 0,
                                            Optional idTipoViaje As Integer = 0,
                                            Optional intCantPAx As Integer = 0,
                                            Optional bitOneWay As Boolean = False,
                                            Optional bitIdaVuelta As Boolean = False) As Integer
        ' intError starts at 0 here, but it is overwritten by the output parameter on success, and
        ' the Catch block returns -1 directly, so the initial value is never returned.
        Dim intError As Integer = 0
        Dim cmd As New SqlCommand("sp_RegistroSolicitudCorp")
        Try
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = New SqlConnection(ConfigurationManager.ConnectionStrings("db01").ConnectionString)
            cmd.Parameters.AddWithValue("@IDTIPO_SOLCTD", idTipoSolctd)
            cmd.Parameters.AddWithValue("@IDCORP", idCorp)
            cmd.Parameters.AddWithValue("@IDSOLICITANTE", idSolicitante)
            ' A Nothing string gives a parameter with no value. SQL Server treats such a parameter
            ' as not supplied, so the procedure's own default for @REGISTRO applies, or the call
            ' fails if it has none.
            cmd.Parameters.AddWithValue("@REGISTRO", strRegistro)
            cmd.Parameters.AddWithValue("@IDSTATUS", idStatus)
            cmd.Parameters.AddWithValue("@IDORIGEN", idOrigen)
            cmd.Parameters.AddWithValue("@IDDESTINO", idDestino)
            ' In Visual Basic, Nothing = "" is True for strings, so both an omitted date and an
            ' empty string are sent as DBNull. For example, FechaSalida = Nothing becomes SQL
            ' NULL, while a non-empty string is sent as text for the procedure to convert.
            cmd.Parameters.AddWithValue("@FECHA_SALIDA", IIf(FechaSalida = "", DBNull.Value, FechaSalida))
            cmd.Parameters.AddWithValue("@FECHA_LLEGADA", IIf(FechaLlegada = "", DBNull.Value, FechaLlegada))
            cmd.Parameters.AddWithValue("@IDAEROLINEA", idLa)
            cmd.Parameters.AddWithValue("@IDCLASE", idClase)
            cmd.Parameters.AddWithValue("@IDTIPOVIAJE", idTipoViaje)
            cmd.Parameters.AddWithValue("@INTCOUNTPAX", intCantPAx)
            cmd.Parameters.AddWithValue("@BITONEWAY", bitOneWay)
            cmd.Parameters.AddWithValue("@IDAVUELTA", bitIdaVuelta)
            cmd.Connection.Open()
            '-----------------------------------------
            cmd.Parameters.Add("@INT_ERROR", SqlDbType.Int)
            ' An output parameter only has to exist before ExecuteNonQuery, so adding it after
            ' Open is fine; the procedure fills it with its result code.
            cmd.Parameters("@INT_ERROR").Direction = ParameterDirection.Output
            cmd.ExecuteNonQuery()
            ' Value is an Object. If the procedure leaves @INT_ERROR as NULL, converting DBNull to
            ' Integer throws InvalidCastException, which the Catch turns into a -1 return.
            intError = cmd.Parameters("@INT_ERROR").Value
        Catch ex As Exception
            cmd.Connection.Close()
            ' -1 is returned for every exception: a connection failure, an error raised by the
            ' procedure, or a failed conversion of the output value.
            Return -1
        End Try
        cmd.Connection.Close()
        Return intError
    End Function
    Public Function Registrar_UserB2C(ByVal emailClnt As String, strClave As String, Optional Registro As String = Nothing) As Integer
        ' Here the initial value is -1, the same value the Catch block returns, so both exception
        ' paths produce -1.
        Dim intError As Integer = -1
        Dim cmd As New SqlCommand("sp_RegistrarUserB2C")
        Try
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = New SqlConnection(ConfigurationManager.ConnectionStrings("db01").ConnectionString)
            cmd.Parameters.AddWithValue("@EMAIL_CL", emailClnt)
            ' Registro defaults to Nothing, which reaches the procedure as a parameter that was
            ' not supplied.
            cmd.Parameters.AddWithValue("@REGISTRO", Registro)
            cmd.Parameters.AddWithValue("@CLAVE", strClave)
            cmd.Connection.Open()
            '-----------------------------------------
            cmd.Parameters.Add("@INT_ERROR", SqlDbType.Int)
            cmd.Parameters("@INT_ERROR").Direction = ParameterDirection.Output
            cmd.ExecuteNonQuery()
            intError = cmd.Parameters("@INT_ERROR").Value
        Catch ex As Exception
            cmd.Connection.Close()
            Return -1
        End Try
        cmd.Connection.Close()
        Return intError
    End Function
    ''' <summary>
    ''' strUser, strClave and intTipo are all required. Matching is done by sp_ListUserB2C, so an
    ''' empty table means no row matched, and Nothing means the call itself failed.
    ''' </summary>
    Public Function ListarUserClCorp(ByVal strUser As String, ByVal strClave As String, ByVal intTipo As Integer) As DataTable

        Dim objConsulta As New DataTable
        Dim cmd As New SqlCommand("sp_ListUserB2C")
        Try
            cmd.CommandType = CommandType.StoredProcedure
            ' The credentials are sent as typed parameters, not concatenated into SQL text.
            cmd.Parameters.AddWithValue("@USER", strUser)
            cmd.Parameters.AddWithValue("@CLAVE", strClave)
            cmd.Parameters.AddWithValue("@TIPO", intTipo)
            cmd.Connection = New SqlConnection(ConfigurationManager.ConnectionStrings("db01").ConnectionString)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(objConsulta)
        Catch ex As Exception
            cmd.Connection.Close()
            objConsulta = Nothing
            Return objConsulta
        End Try
        cmd.Connection.Close()
        Return objConsulta

    End Function
    Public Function Registrar_SolicitudTkt(ByVal idCorp As Integer, _
                                            ByVal idOrigen As Integer, _
                                            ByVal FechaSalida As String, _
                                            ByVal idLa As Integer,
                                            ByVal idTipoViaje As Integer, _
                                            ByVal strGroupPax As String, _
                                            ByVal strRegistro As String, _
                                            ByVal intSolicita As Integer, _
                                            ByRef intSolctd As Integer, _
                                            Optional idDestino As Integer = 0, _
                                            Optional FechaLlegada As String = Nothing, _
                                            Optional idClase As Integer = 0, _
                                            Optional intCantPAx As Integer = 0, _
                                            Optional bitOneWay As Boolean = False, _
                                            Optional bitIdaVuelta As Boolean = False, _
                                            Optional intMotivo As Integer = 0, _
                                            Optional strObservacion As String = Nothing, _
                                            Optional strGroupPref As String = Nothing, _
                                            Optional strGroupAdc As String = Nothing, _
                                            Optional strGroupAsientoxPax As String = Nothing) As Integer

        ' intError starts at 0, but the output parameter replaces it before the success-path
        ' return.
        Dim intError As Integer = 0
        Dim cmd As New SqlCommand("sp_RegistrarSolicitudTKT")
        Try
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = New SqlConnection(ConfigurationManager.ConnectionStrings("db01").ConnectionString)
            cmd.Parameters.AddWithValue("@ID_CORP", idCorp)
            cmd.Parameters.AddWithValue("@IDORIGEN", idOrigen)
            cmd.Parameters.AddWithValue("@IDDESTINO", idDestino)
            ' Both dates use the same Nothing-or-empty-to-DBNull rule as Registrar_SolicitudCorp;
            ' any other string is sent as text, not parsed here.
            cmd.Parameters.AddWithValue("@FECHA_SALIDA", IIf(FechaSalida = "", DBNull.Value, FechaSalida))
            cmd.Parameters.AddWithValue("@FECHA_LLEGADA", IIf(FechaLlegada = "", DBNull.Value, FechaLlegada))
            cmd.Parameters.AddWithValue("@IDAEROLINEA", idLa)
            cmd.Parameters.AddWithValue("@IDCLASE", idClase)
            cmd.Parameters.AddWithValue("@IDTIPOVIAJE", idTipoViaje)
            cmd.Parameters.AddWithValue("@INTCOUNTPAX", intCantPAx)
            cmd.Parameters.AddWithValue("@BITONEWAY", bitOneWay)
            cmd.Parameters.AddWithValue("@IDAVUELTA", bitIdaVuelta)
            ' The strGroup arguments are each passed through as a single string in one parameter;
            ' how each string is split into rows is left to the procedure.
            cmd.Parameters.AddWithValue("@ID_GRPCLIENTES", strGroupPax)
            cmd.Parameters.AddWithValue("@REGISTRO", strRegistro)
            cmd.Parameters.AddWithValue("@ID_SOLICITA", intSolicita)
            cmd.Parameters.AddWithValue("@ID_MOTIVO", intMotivo)
            cmd.Parameters.AddWithValue("@OBSERVACIONES", strObservacion)
            cmd.Parameters.AddWithValue("@ID_GRPPREFERENCIA", strGroupPref)
            cmd.Parameters.AddWithValue("@ID_GRPADICIONAL", strGroupAdc)
            cmd.Parameters.AddWithValue("@ID_GRPASIENTO_PAX", strGroupAsientoxPax)
            cmd.Connection.Open()
            ' There are two output parameters here, a result code and the new request id, and both
            ' must be added before ExecuteNonQuery so that the procedure can set them.
            cmd.Parameters.Add("@INT_ERRORTKT", SqlDbType.Int)
            cmd.Parameters("@INT_ERRORTKT").Direction = ParameterDirection.Output
            cmd.Parameters.Add("@ID_SOLICITUDREG", SqlDbType.Int)
            cmd.Parameters("@ID_SOLICITUDREG").Direction = ParameterDirection.Output
            cmd.ExecuteNonQuery()
            intError = cmd.Parameters("@INT_ERRORTKT").Value
            ' intSolctd is assigned only after the code has been read without error. If the
            ' earlier read throws, the caller's variable keeps whatever value it had before the
            ' call.
            intSolctd = cmd.Parameters("@ID_SOLICITUDREG").Value
        Catch ex As Exception
            cmd.Connection.Close()
            ' On the exception path the ByRef id is not reliable, so callers should check for -1
            ' before they use intSolctd.
            Return -1
        End Try
        cmd.Connection.Close()
        Return intError
    End Function
    Public Function Listar_SolctdTkt(Optional int_idSolicitud As Integer = 0) As DataTable
        Dim objConsulta As New DataTable
        Dim cmd As New SqlCommand("sp_ListSolicitudes_TKT")
        Try
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@ID_SOLICITUD", int_idSolicitud)
            cmd.Connection = New SqlConnection(ConfigurationManager.ConnectionStrings("db01").ConnectionString)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(objConsulta)
        Catch ex As Exception
            cmd.Connection.Close()
            objConsulta = Nothing
            Return objConsulta
        End Try
        cmd.Connection.Close()
        Return objConsulta
    End Function
    ''' <summary>
    ''' This is a parameterless listing, with the same open, run twice, fill and close sequence and
    ''' the same Nothing-on-failure contract as the methods above.
    ''' </summary>
    Public Function ListarMotivoViaje() As DataTable
        Dim objConsulta As New DataTable
        Dim cmd As New SqlCommand("sp_ListMotivoViaje")
        Try
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = New SqlConnection(ConfigurationManager.ConnectionStrings("db01").ConnectionString)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(objConsulta)
        Catch ex As Exception
            cmd.Connection.Close()
            objConsulta = Nothing
            Return objConsulta
        End Try
        cmd.Connection.Close()
        Return objConsulta
    End Function
    ''' <summary>
    ''' All three filters are always sent: intServicio defaults to 0, and bitBoleto and bitHotel
    ''' default to False. A caller that wants a particular subset sets the relevant flag.
    ''' </summary>
    Public Function ListarAdicionales(Optional intServicio As Integer = 0, Optional bitBoleto As Boolean = False, Optional bitHotel As Boolean = False) As DataTable
        Dim objConsulta As New DataTable
        Dim cmd As New SqlCommand("sp_ListAdicionales")
        Try
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@INT_SERVICIO", intServicio)
            cmd.Parameters.AddWithValue("@BIT_BOLETO", bitBoleto)
            cmd.Parameters.AddWithValue("@BIT_HOTEL", bitHotel)
            cmd.Connection = New SqlConnection(ConfigurationManager.ConnectionStrings("db01").ConnectionString)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(objConsulta)
        Catch ex As Exception
            cmd.Connection.Close()
            objConsulta = Nothing
            Return objConsulta
        End Try
        cmd.Connection.Close()
        Return objConsulta
    End Function
    ''' <summary>
    ''' This is a parameterless listing; its return contract is the same as ListarMotivoViaje.
    ''' </summary>
    Public Function ListarTipoAsiento() As DataTable
        Dim objConsulta As New DataTable
        Dim cmd As New SqlCommand("sp_ListTipoAsiento")
        Try
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = New SqlConnection(ConfigurationManager.ConnectionStrings("db01").ConnectionString)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(objConsulta)
        Catch ex As Exception
            cmd.Connection.Close()
            objConsulta = Nothing
            Return objConsulta
        End Try
        cmd.Connection.Close()
        Return objConsulta
    End Function
    Public Function EnviarCorreo(strRemitente As String, strReceptor As String, strCopy As String, _
                                  strMensaje As String, strSubject As String) As Integer
        ' The initial -1 is overwritten only when the procedure sets @INT_ERROR and the value
        ' converts to Integer.
        Dim intError As Integer = -1
        Dim cmd As New SqlCommand("sp_B2C_EnviarCorreo")
        Try
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = New SqlConnection(ConfigurationManager.ConnectionStrings("db01").ConnectionString)
            cmd.Parameters.AddWithValue("@strRemitente", strRemitente)
            cmd.Parameters.AddWithValue("@strReceptor", strReceptor)
            cmd.Parameters.AddWithValue("@strReceptorCopy", strCopy)
            cmd.Parameters.AddWithValue("@strMensaje", strMensaje)
            cmd.Parameters.AddWithValue("@strsubject", strSubject)
            cmd.Connection.Open()
            '-----------------------------------------
            cmd.Parameters.Add("@INT_ERROR", SqlDbType.Int)
            cmd.Parameters("@INT_ERROR").Direction = ParameterDirection.Output
            '-----------------------------------------
            cmd.ExecuteNonQuery()
            ' A NULL output value fails the Integer conversion and ends in the -1 Catch path.
            intError = cmd.Parameters("@INT_ERROR").Value
        Catch ex As Exception
            cmd.Connection.Close()
            Return -1
        End Try
        cmd.Connection.Close()
        Return intError
    End Function
    ''' <summary>
    ''' This lists the passengers of one request through sp_ListPasajerosxSolicitud_TKT, keyed by
    ''' int_solctd, which is typically the id that Registrar_SolicitudTkt returned through its ByRef
    ''' argument.
    ''' </summary>
    Public Function Listar_PasajerosxSolicitud(Optional int_solctd As Integer = 0) As DataTable
        Dim objConsulta As New DataTable
        Dim cmd As New SqlCommand("sp_ListPasajerosxSolicitud_TKT")
        Try
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@ID_SOLICITUD", int_solctd)
            cmd.Connection = New SqlConnection(ConfigurationManager.ConnectionStrings("db01").ConnectionString)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(objConsulta)
        Catch ex As Exception
            cmd.Connection.Close()
            objConsulta = Nothing
            Return objConsulta
        End Try
        cmd.Connection.Close()
        Return objConsulta
    End Function
    ''' <summary>
    ''' This lists the extras of one request, using the same key and the same return contract as
    ''' Listar_PasajerosxSolicitud.
    ''' </summary>
    Public Function Listar_AdicionalesxSolicitud(Optional int_solctd As Integer = 0) As DataTable
        Dim objConsulta As New DataTable
        Dim cmd As New SqlCommand("sp_ListAdicionalesxSolicitud_TKT")
        Try
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@ID_SOLICITUD", int_solctd)
            cmd.Connection = New SqlConnection(ConfigurationManager.ConnectionStrings("db01").ConnectionString)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(objConsulta)
        Catch ex As Exception
            cmd.Connection.Close()
            objConsulta = Nothing
            Return objConsulta
        End Try
        cmd.Connection.Close()
        Return objConsulta
    End Function
    ''' <summary>
    ''' This calls the same sp_ListHoteles as listarCiudadxHotel, but sends the BIT_HOTELXCIUDAD
    ''' flag instead, together with a CIUDAD filter.
    ''' </summary>
    Public Function listarHotelxCiudad(Optional bitHotelxCiudad As Boolean = True, Optional bitNacional As Boolean = False, Optional bitInternacional As Boolean = False, Optional strCiudad As String = Nothing) As DataTable
        Dim objCadena As New DataTable
        Dim cmd As New SqlCommand("sp_ListHoteles")
        Try
            cmd.CommandType = CommandType.StoredProcedure

            '------------------------------------
            cmd.Parameters.AddWithValue("BIT_HOTELXCIUDAD", bitHotelxCiudad)
            cmd.Parameters.AddWithValue("BIT_NACIONAL", bitNacional)
            cmd.Parameters.AddWithValue("BIT_INTERNACIONAL", bitInternacional)
            ' strCiudad defaults to Nothing, and the parameter is then sent without a value, so
            ' the procedure's default for CIUDAD applies.
            cmd.Parameters.AddWithValue("CIUDAD", strCiudad)
            '------------------------------------

            cmd.Connection = New SqlConnection(ConfigurationManager.ConnectionStrings("db01").ConnectionString)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(objCadena)
        Catch ex As Exception
            cmd.Connection.Close()
            objCadena = Nothing
            Return objCadena
        End Try
        cmd.Connection.Close()
        Return objCadena
    End Function
    ''' <summary>
    ''' A call to ListarTipoHabitacion() with no arguments binds to this overload. The
    ''' optional-parameter version above is reached only when an argument is given.
    ''' </summary>
    Public Function ListarTipoHabitacion() As DataTable
        Dim objConsulta As New DataTable
        Dim cmd As New SqlCommand("sp_ListTipoHabitacion")
        Try
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = New SqlConnection(ConfigurationManager.ConnectionStrings("db01").ConnectionString)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(objConsulta)
        Catch ex As Exception
            cmd.Connection.Close()
            objConsulta = Nothing
            Return objConsulta
        End Try
        cmd.Connection.Close()
        Return objConsulta
    End Function
    Public Function Registrar_Solicitud_HTL(ByVal idCorp As Integer, _
                                            ByVal strCheckIn As String, _
                                            ByVal strCheckOut As String, _
                                            ByVal intCantHspdes As Integer, _
                                            ByVal strGroupHuespds As String, _
                                            ByVal strRegistro As String, _
                                            ByVal intSolicita As Integer, _
                                            ByRef intSolctd As Integer, _
                                            Optional idHotel As Integer = 0, _
                                            Optional bitNacional As Boolean = False, _
                                            Optional bitInternacional As Boolean = False, _
                                            Optional asesorQv As String = Nothing, _
                                            Optional strObservaciones As String = Nothing, _
                                            Optional intNoches As Integer = 0, _
                                            Optional strGroupAdc As String = Nothing, _
                                            Optional strCiudad As String = Nothing) As Integer
        ' intError starts at 0 but is always replaced, either by the output value or by the -1
        ' return in the Catch block.
        Dim intError As Integer = 0
        Dim cmd As New SqlCommand("sp_Htl_RegistroReserva")
        Try
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = New SqlConnection(ConfigurationManager.ConnectionStrings("db01").ConnectionString)
            cmd.Parameters.AddWithValue("@IDCORP", idCorp)
            cmd.Parameters.AddWithValue("@IDHOTEL", idHotel)
            cmd.Parameters.AddWithValue("@BITNACIONAL", bitNacional)
            cmd.Parameters.AddWithValue("@CIUDAD", strCiudad)
            cmd.Parameters.AddWithValue("@BITINTERNCNAL", bitInternacional)
            cmd.Parameters.AddWithValue("@PROPIETARIOQV", asesorQv)
            cmd.Parameters.AddWithValue("@SOLICITANTE", intSolicita)
            ' CDate parses the string using the current culture's date settings. A string that
            ' cannot be parsed throws InvalidCastException before Open is reached, and the Catch
            ' then returns -1 without contacting the database; Close on the unopened connection
            ' does nothing.
            cmd.Parameters.AddWithValue("@CHECKIN", CDate(strCheckIn))
            cmd.Parameters.AddWithValue("@CHECKOUT", CDate(strCheckOut))
            cmd.Parameters.AddWithValue("@CANTHUESPEDES", intCantHspdes)
            cmd.Parameters.AddWithValue("@REGISTRO", strRegistro)
            cmd.Parameters.AddWithValue("@OBSERVACIONES", strObservaciones)
            ' strGroupHuespds goes to the procedure as a single string in @IDHUSP_HAB, and
            ' strGroupAdc goes in the same way in @ID_GRPADICIONAL.
            cmd.Parameters.AddWithValue("@IDHUSP_HAB", strGroupHuespds)
            cmd.Parameters.AddWithValue("@CANTNOCHES", intNoches)
            cmd.Parameters.AddWithValue("@ID_GRPADICIONAL", strGroupAdc)
            cmd.Connection.Open()
            ' Both output parameters must be added before ExecuteNonQuery; adding them after Open
            ' is fine because they are only needed when the command runs.
            cmd.Parameters.Add("@INT_ERROR", SqlDbType.Int)
            cmd.Parameters("@INT_ERROR").Direction = ParameterDirection.Output
            cmd.Parameters.Add("@ID_SOLICITUDREG", SqlDbType.Int)
            cmd.Parameters("@ID_SOLICITUDREG").Direction = ParameterDirection.Output
            cmd.ExecuteNonQuery()
            intError = cmd.Parameters("@INT_ERROR").Value
            ' As in Registrar_SolicitudTkt, the ByRef id is written only after the error code has
            ' been read without an exception.
            intSolctd = cmd.Parameters("@ID_SOLICITUDREG").Value
        Catch ex As Exception
            cmd.Connection.Close()
            Return -1
        End Try
        cmd.Connection.Close()
        Return intError
    End Function
    Public Function Listar_SolctdHtl(Optional int_idSolicitud As Integer = 0) As DataTable
        Dim objConsulta As New DataTable
        Dim cmd As New SqlCommand("sp_ListSolicitudes_HTL")
        Try
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@ID_SOLICITUD", int_idSolicitud)
            cmd.Connection = New SqlConnection(ConfigurationManager.ConnectionStrings("db01").ConnectionString)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(objConsulta)
        Catch ex As Exception
            cmd.Connection.Close()
            objConsulta = Nothing
            Return objConsulta
        End Try
        cmd.Connection.Close()
        Return objConsulta
    End Function
    ''' <summary>
    ''' This lists the guests of one hotel request, keyed by the id that Registrar_Solicitud_HTL
    ''' returns through its ByRef argument.
    ''' </summary>
    Public Function Listar_HuespedesxSolicitud(Optional int_solctd As Integer = 0) As DataTable
        Dim objConsulta As New DataTable
        Dim cmd As New SqlCommand("sp_ListHuespedesxSolicitud_HTL")
        Try
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@ID_SOLICITUD", int_solctd)
            cmd.Connection = New SqlConnection(ConfigurationManager.ConnectionStrings("db01").ConnectionString)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(objConsulta)
        Catch ex As Exception
            cmd.Connection.Close()
            objConsulta = Nothing
            Return objConsulta
        End Try
        cmd.Connection.Close()
        Return objConsulta
    End Function
    ''' <summary>
    ''' This changes the status of a request to intStatus. intUserQV and intUserCorp default to 0,
    ''' and both are always sent, so the procedure receives 0 for whichever user the caller did not
    ''' supply.
    ''' </summary>
    Public Function Actualizar_Solicitud(ByVal intSolct As Integer, _
                                         ByVal intStatus As Integer, _
                                         Optional intUserQV As Integer = 0, _
                                         Optional intUserCorp As Integer = 0) As Integer
        ' The initial -1 matches the Catch return, so every exception path, as well as any path
        ' where the output cannot be read, yields -1.
        Dim intError As Integer = -1
        Dim cmd As New SqlCommand("sp_ActualizarSolicitud")
        Try
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = New SqlConnection(ConfigurationManager.ConnectionStrings("db01").ConnectionString)
            cmd.Parameters.AddWithValue("@ID_SOLICITUD", intSolct)
            cmd.Parameters.AddWithValue("@ID_ESTATUS", intStatus)
            cmd.Parameters.AddWithValue("@ID_USERQV", intUserQV)
            cmd.Parameters.AddWithValue("@ID_USERCORP", intUserCorp)
            cmd.Connection.Open()
            '-----------------------------------------
            cmd.Parameters.Add("@INT_ERROR", SqlDbType.Int)
            cmd.Parameters("@INT_ERROR").Direction = ParameterDirection.Output
            '-----------------------------------------
            cmd.ExecuteNonQuery()
            ' The result code is whatever the procedure writes to @INT_ERROR, and a NULL value
            ' there ends in the -1 Catch path.
            intError = cmd.Parameters("@INT_ERROR").Value
        Catch ex As Exception
            cmd.Connection.Close()
            Return -1
        End Try
        cmd.Connection.Close()
        Return intError
    End Function

End Class
