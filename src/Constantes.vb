''' <summary>
''' Gathers the shared values the rest of the program reads by name: the database connection string,
''' the mail sender and copy list, session keys, user-facing Spanish messages and numeric
''' enumerations. It holds no state. The connection string property reads configuration on every
''' access, and everything else is fixed at compile time. The alert texts and TIPO_ALERTS feed
''' Funciones.Alerts, while the mail constants and TIPO_MAIL drive Funciones.Enviar_Correo, so
''' changing a value here changes what those methods produce.
''' </summary>
Module Constantes

    'Constantes BD
    Public ReadOnly Property _str_Conexion As String
        Get
            ' Looked up by name on each call and not cached, so a configuration change is seen on
            ' the next read. If no entry is named _str_Conexion, the indexer yields Nothing and
            ' reading ConnectionString throws NullReferenceException.
            Return ConfigurationManager.ConnectionStrings("_str_Conexion").ConnectionString
        End Get
    End Property

    'Constantes Correo
    Public Const _emailRemitente As String = "remitente@correo.example"
    ''' <summary>
    ''' One string holding two addresses separated by a semicolon. Enviar_Correo passes it unchanged
    ''' as the copy list of every message it sends.
    ''' </summary>
    Public Const _emailCopyQv As String = "remitente@correo.example;copia@correo.example"

    ''Constantes Session
    ''' <summary>
    ''' Each value repeats its constant's name and serves as the session key. Code that stores an
    ''' entry and code that reads it must use the same constant, because a retyped literal that
    ''' differs would find nothing.
    ''' </summary>
    Public Const _ses_userBitLogin As String = "_ses_userBitLogin"
    Public Const _ses_userActivo As String = "_ses_userActivo"
    Public Const _ses_userCodDpto As String = "_ses_userCodDpto"
    Public Const _ses_userId As String = "_ses_userId"
    Public Const _ses_userIdCliente As String = "_ses_userIdCliente"
    Public Const _ses_userIdQv As String = "_ses_userIdQv"
    Public Const _ses_userIdRol As String = "_ses_userIdRol"
    Public Const _ses_userIdTipoPax As String = "_ses_userIdTipoPax"
    Public Const _ses_userApellido As String = "_ses_userApellido"
    Public Const _ses_userCargo As String = "_ses_userCargo"
    Public Const _ses_userCedula As String = "_ses_userCedula"
    Public Const _ses_userIdCC As String = "_ses_userIdCC"
    Public Const _ses_userCC As String = "_ses_userCC"
    Public Const _ses_userClave As String = "_ses_userClave"
    Public Const _ses_userCodFact As String = "_ses_userCodFact"
    Public Const _ses_userEmail1 As String = "_ses_userEmail1"
    Public Const _ses_userEmail2 As String = "_ses_userEmail2"
    Public Const _ses_userDirecc As String = "_ses_userDirecc"
    Public Const _ses_userEditReg As String = "_ses_userEditReg"
    Public Const _ses_userEstCivil As String = "_ses_userEstCivil"
    Public Const _ses_userFecEditReg As String = "_ses_userFecEditReg"
    Public Const _ses_userFecNcmnto As String = "_ses_userFecNcmnto"
    Public Const _ses_userFecReg As String = "_ses_userFecReg"
    Public Const _ses_userFullName As String = "_ses_userFullName"
    Public Const _ses_userNombre As String = "_ses_userNombre"
    Public Const _ses_userNotas As String = "_ses_userNotas"
    Public Const _ses_userRegistro As String = "_ses_userRegistro"
    Public Const _ses_userRif As String = "_ses_userRif"
    Public Const _ses_userSexo As String = "_ses_userSexo"
    Public Const _ses_userTlf1 As String = "_ses_userTlf1"
    Public Const _ses_userTlf2 As String = "_ses_userTlf2"
    Public Const _ses_userIdCorp As String = "_ses_userIdCorp"
    ''' <summary>
    ''' Unlike the others, this value and the next do not repeat their own names. They equal the
    ''' keys of _ses_userEmail1 and _ses_userEmail2, so the corporate and personal email constants
    ''' address the same two session entries, and a write through either pair replaces what the
    ''' other pair reads.
    ''' </summary>
    Public Const _ses_userEmailCorp1 As String = "_ses_userEmail1"
    Public Const _ses_userEmailCorp2 As String = "_ses_userEmail2"
    Public Const _ses_userCodEmpl As String = "_ses_userCodEmpl"
    Public Const _ses_userIdTipoClnt As String = "_ses_userIdTipoClnt"
    Public Const _ses_userTipoDoc As String = "_ses_userTipoDoc"
    Public Const _ses_userPaspte As String = "_ses_userPaspte"
    Public Const _ses_userFecVncPpt As String = "_ses_userFecVncPpt"
    Public Const _ses_userObsvns As String = "_ses_userObsvns"
    Public Const _ses_userTrato As String = "_ses_userTrato"
    Public Const _ses_userCorp As String = "_ses_userCorp"
    Public Const _ses_userCorpRs As String = "_ses_userCorpRs"
    Public Const _ses_userIdAprueba As String = "_ses_userIdAprueba"
    Public Const _ses_userBitAprueba As String = "_ses_userBitAprueba"

    'Constantes Alert
    Public Const _alertLogReg_Exito As String = "El registro fue exitoso. Por favor inicie sesión con los datos registrados."

    ''' <summary>
    ''' Login failures use their own prefix, separate from the registration texts. The registration
    ''' success text sends the user back to log in rather than opening a session.
    ''' </summary>
    Public Const _alertLogin_ErrorA As String = "Usuario o clave incorrectas."
    Public Const _alertLogin_ErrorB As String = "No se pudo cargar la información del usuario. Contacte con el administrador."

    ''' <summary>
    ''' Registration errors are lettered A to G instead of named after their cause. Within this
    ''' module only the text tells which condition each one reports, so keep each letter and its
    ''' text together when editing.
    ''' </summary>
    Public Const _alertLogReg_ErrorA As String = "Debe llenar todos los campos del formulario."
    Public Const _alertLogReg_ErrorB As String = "Ambas claves deben coincidir."
    Public Const _alertLogReg_ErrorC As String = "El usuario no se encuentra asociado a la corporativa."
    Public Const _alertLogReg_ErrorD As String = "El usuario ya existe en el sistema."
    Public Const _alertLogReg_ErrorE As String = "Hubo un error al intentar registrar el usuario. Por favor contacte al administrador del sistema"
    Public Const _alertLogReg_ErrorF As String = "Se generó un error interno(DB). Por favor contacte al administrador del sistema"
    Public Const _alertLogReg_ErrorG As String = "Se generó un error interno(CB). Por favor contacte al administrador del sistema"

    'Alertas Todos los servicios
    ''' <summary>
    ''' These texts are meant to be passed to Alerts, which places them inside HTML alert markup.
    ''' </summary>
    Public Const _alert_Tkt_Tipo As String = "Debe seleccionar el tipo de vuelo."
    Public Const _alert_Tkt_Origen As String = "Debe seleccionar el lugar de origen."
    Public Const _alert_Tkt_Destino As String = "Debe seleccionar el lugar de destino."
    Public Const _alert_Tkt_Lugar As String = "El origen y el destino no pueden ser el mismo."
    Public Const _alert_Tkt_FecVlta As String = "Debe seleccionar una fecha de regreso."
    Public Const _alert_Tkt_Fecha As String = "La fecha de vuelta no puede ser anterior a la fecha de ida."
    Public Const _alert_Tkt_FecIda As String = "Debe seleccionar una fecha de ida."

    ''' <summary>
    ''' From here the flight texts report server-side failures rather than missing form input.
    ''' _alert_Tkt_RegOk is the group's success text and goes with TIPO_ALERTS.EXITO.
    ''' </summary>
    Public Const _alert_Tkt_Solctnt As String = "No se obtuvo la información del solicitante. Por favor contacte al administador del sistema."
    Public Const _alert_Tkt_Pasajeros As String = "No se registraron los pasajeros asociados a la solicitud. Por favor contacte al administrador del sistema."
    Public Const _alert_Tkt_RegError As String = "Hubo un error en el registro de la solicitud. Por favor contacte al administrador del sistema."
    Public Const _alert_Tkt_RegOk As String = "Registro exitoso"

    ''Alertas Hotel
    Public Const _alert_Htl_Tipo As String = "Debe seleccionar el tipo de Hospedaje."
    Public Const _alert_Htl_Ciudad As String = "Debe seleccionar la ciudad destino."

    Public Const _alert_Htl_CheckIn As String = "Debe llenar el checkin."
    Public Const _alert_Htl_CheckOut As String = "Debe llenar el checkOut."
    Public Const _alert_Htl_FechaVal As String = "La fecha checkin no puede ser mayor a la fecha checkout."
    Public Const _alert_Htl_Huespedes As String = "Hubo un problema cargando los huéspedes. Por favor contacte al administrador del sistema."

    Public Const _alert_Htl_Corp As String = "No se obtuvo la información de la corporativa. Por favor contacte al administrador del sistema."

    'Enumerados
    ''' <summary>
    ''' The values are explicit, so code storing or comparing them as plain integers keeps
    ''' working if members are reordered.
    ''' </summary>
    Public Enum LIST_USERS
        ''' <summary>
        ''' Unico starts at 1, so an unset Integer (0) matches no member.
        ''' </summary>
        Unico = 1
        Listado = 2
    End Enum

    Public Enum QVSERVICIO
        ''' <summary>
        ''' The values are not consecutive, because HOTEL jumps to 11. Compare by member rather than
        ''' treating the values as a range or an index.
        ''' </summary>
        TKT_DOL = 1
        TKT_BS = 2
        HOTEL = 11
    End Enum

    Public Enum REG_ERROR_TKT
        ''' <summary>
        ''' This is the only enumeration here that starts at 0, so a freshly declared variable of
        ''' this type already equals ValueOne.
        ''' </summary>
        ValueOne = 0
        ValueTwo = 1
    End Enum

    Public Enum TIPO_ALERTS
        ''' <summary>
        ''' Alerts builds markup only for FALLA and EXITO. WARNING or INFO yields an empty string.
        ''' </summary>
        FALLA = 1
        WARNING = 2
        INFO = 3
        EXITO = 4
    End Enum

    Public Enum TIPO_MAIL
        ''' <summary>
        ''' Enviar_Correo handles only CAMBIO_STATUS_SOLCT and REG_SOLCT. REG_USER matches no case
        ''' there, so no message is sent for it.
        ''' </summary>
        REG_USER = 1
        CAMBIO_STATUS_SOLCT = 2
        REG_SOLCT = 3
    End Enum

End Module
