''' <summary>The public calls that no page makes, run in the test process against the stand-in.</summary>
Public Class ApiTests

    <Fact>
    Public Sub ListarLineaProducto_ListsTheDatabaseRows()
        Dim lineas As List(Of Linea_Producto) = New Linea_Producto().listarLineaProducto()
        ' The rows come back in the order the procedure returns them, and the third, Paquetes, is
        ' stored inactive.
        Assert.Equal({"Boletería", "Hoteles", "Paquetes"}, lineas.Select(Function(l) l.nombre).ToArray())
        Assert.False(lineas(2).activo)
    End Sub

    <Fact>
    Public Sub ListarEstatusSolctd_ListsTheDatabaseRows()
        Dim estatus As List(Of Solicitudes_Estatus) = New Solicitudes_Estatus().listarEstatusSolctd()
        Assert.Equal("Enviada", estatus(0).nombre)
        Assert.Equal(2, estatus.Single(Function(s) s.nombre = "Recibida").id)
    End Sub

    <Fact>
    Public Sub Listados_TakeAMissingActivoAsInactive()
        ' The rows with id 9 have both trailing columns NULL; the list shows the missing
        ' description as "-" and reads a missing activo as False, and Finally removes both rows so
        ' other tests do not see them.
        WebSession.Sql("INSERT INTO dbo.lineaproducto VALUES (9, 'Seguros', NULL, NULL); INSERT INTO dbo.estatus VALUES (9, 'Pendiente', NULL, NULL)")
        Try
            Dim linea As Linea_Producto = New Linea_Producto().listarLineaProducto().Single(Function(l) l.id = 9)
            Assert.Equal("-", linea.descripcion)
            Assert.False(linea.activo)
            Assert.False(New Solicitudes_Estatus().listarEstatusSolctd().Single(Function(s) s.id = 9).activo)
        Finally
            WebSession.Sql("DELETE FROM dbo.lineaproducto WHERE id = 9; DELETE FROM dbo.estatus WHERE id = 9")
        End Try
    End Sub

    <Fact>
    Public Sub RegistrarUserB2C_RegistersOnceAndOnlyClients()
        Dim request As New Request()
        ' The result codes are 0 when the client is registered, -3 when the address already has a
        ' user, even with another password, and -2 when the address is not a client.
        Assert.Equal(0, request.Registrar_UserB2C("carlos.lopez@norterio.example", "clave"))
        Assert.Equal(-3, request.Registrar_UserB2C("carlos.lopez@norterio.example", "otra"))
        Assert.Equal(-2, request.Registrar_UserB2C("nadie@otra.example", "clave"))
    End Sub

    <Fact>
    Public Sub EnviarCorreo_LeavesTheMailInTheOutbox()
        Assert.True(New Funciones().Enviar_Correo(4711, "ana.martinez@norterio.example", 2, "Recibida"))
        ' The mail is looked up by its subject and by the request number in its text, and exactly
        ' one must match.
        Assert.Equal(1, WebSession.Correos("Actualización de solicitud", "N° Solicitud: 4711"))
        ' Type 1 (REG_USER) has no mail of its own.
        Call New Funciones().Enviar_Correo(4712, "ana.martinez@norterio.example", 1)
        Assert.Equal(0, WebSession.Correos("", "N° Solicitud: 4712"))
    End Sub

End Class
