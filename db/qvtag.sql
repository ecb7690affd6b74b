-- The project's database for PostgreSQL, loaded into a fresh database qvtag. Each sp_ function
-- stands for the stored procedure of that name that the site calls through the SQL Server stand-in
-- (stubs/TdsServer): parameters by the names the code sends, result columns at the positions and
-- with the names the code reads, output parameters as the columns of one row.
CREATE SCHEMA dbo;
ALTER DATABASE qvtag SET search_path = dbo, public;
SET search_path = dbo, public;

-- The given T-SQL joins text with +.
CREATE FUNCTION dbo.text_concat(text, text) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT $1 || $2';
CREATE OPERATOR + (LEFTARG = text, RIGHTARG = text, FUNCTION = dbo.text_concat);

CREATE TABLE qv_aeropuertos (id_codaeropuerto int PRIMARY KEY, codigo text, nombreaeropuerto text, ciudad text, pais text, nacional int);
CREATE TABLE clasevuelos (id int PRIMARY KEY, descripcion text);
CREATE TABLE aerolineas (id int PRIMARY KEY, descripcion text);
CREATE TABLE hoteles (id int PRIMARY KEY, nombre text, ciudad text, pais text, direccion text, nacional boolean);
CREATE TABLE tipohabitacion (id int PRIMARY KEY, descripcion text);
CREATE TABLE motivoviaje (id int PRIMARY KEY, descripcion text);
CREATE TABLE adicionales (id int PRIMARY KEY, descripcion text, servicio int, boleto boolean, hotel boolean);
CREATE TABLE tipoasiento (id int PRIMARY KEY, descripcion text);
CREATE TABLE estatus (id int PRIMARY KEY, nombre text, descripcion text, activo boolean);
CREATE TABLE lineaproducto (id int PRIMARY KEY, nombre text, descripcion text, activo boolean);
CREATE TABLE corporativos (id int PRIMARY KEY, nombre text, razon_social text);
CREATE TABLE clientes (id int PRIMARY KEY, id_corp int REFERENCES corporativos, nombre text, apellido text, cedula text,
    cargo text, email_corp1 text, email_corp2 text, cod_empleado text, centro_costo text);
CREATE TABLE users_b2c (id serial PRIMARY KEY, id_cliente int REFERENCES clientes, email text UNIQUE, clave text, registro text,
    fecha_registro timestamp DEFAULT now());
CREATE TABLE solicitudes_corp (id serial PRIMARY KEY, id_tipo_solctd int, id_corp int, id_solicitante int, registro text, id_estatus int,
    id_origen int, id_destino int, fecha_salida timestamp, fecha_llegada timestamp, id_aerolinea int, id_clase int, id_tipoviaje int,
    cant_pax int, bit_oneway boolean, bit_idavuelta boolean, fecha timestamp DEFAULT now());
-- Flight and hotel requests share one numbering, so their extras share one table.
CREATE SEQUENCE solicitudes_seq;
CREATE TABLE solicitudes_tkt (id int PRIMARY KEY DEFAULT nextval('solicitudes_seq'), id_corp int, id_solicitante int, registro text,
    id_estatus int DEFAULT 1, id_origen int, id_destino int, id_aerolinea int, id_clase int, fecha_salida timestamp, fecha_llegada timestamp,
    id_tipoviaje int, cant_pax int, id_motivo int, grp_clientes text, grp_adicional text, grp_asiento text, grp_preferencia text,
    localizador text, bit_idavuelta boolean, bit_oneway boolean, observaciones text, id_userqv int, id_usercorp int, fecha timestamp DEFAULT now());
CREATE TABLE solicitudes_htl (id int PRIMARY KEY DEFAULT nextval('solicitudes_seq'), id_corp int, id_hotel int, ciudad text,
    propietario_qv text, id_solicitante int, registro text, id_estatus int DEFAULT 1, cant_noches int, grp_huespedes text,
    grp_adicional text, id_userqv int, observaciones text, bit_nacional boolean, bit_internacional boolean, checkin timestamp,
    checkout timestamp, id_usercorp int, cant_huespedes int, fecha timestamp DEFAULT now());
CREATE TABLE pasajeros_tkt (id serial PRIMARY KEY, id_solicitud int, id_cliente int, id_tipoasiento int);
CREATE TABLE huespedes_htl (id serial PRIMARY KEY, id_solicitud int, id_cliente int, id_tipohabitacion int);
CREATE TABLE adicionales_solicitud (id serial PRIMARY KEY, id_solicitud int, id_adicional int);
-- No mail server here: sp_B2C_EnviarCorreo leaves each mail in this outbox.
CREATE TABLE correos_b2c (id serial PRIMARY KEY, remitente text, receptor text, copia text, asunto text, mensaje text, fecha timestamp DEFAULT now());

CREATE FUNCTION sp_listaeropuertos(tipo int DEFAULT 0)
RETURNS TABLE ("Id_CodAeropuerto" int, "Name" text) LANGUAGE sql AS $$
    SELECT id_codaeropuerto, ciudad || ' - ' || nombreaeropuerto || ' (' || codigo || ')'
    FROM qv_aeropuertos WHERE $1 = 0 OR ($1 = 1 AND nacional = 1) OR ($1 = 2 AND nacional = 0) ORDER BY ciudad $$;
CREATE FUNCTION sp_listclasevuelos() RETURNS TABLE ("Id_ClaseVuelo" int, "Descripcion" text) LANGUAGE sql AS
    'SELECT id, descripcion FROM clasevuelos ORDER BY id';
CREATE FUNCTION sp_listaerolineas(idla int DEFAULT 0) RETURNS TABLE ("ID_Aerolinea" int, "Descripcion" text) LANGUAGE sql AS
    'SELECT id, descripcion FROM aerolineas WHERE $1 = 0 OR id = $1 ORDER BY descripcion';
-- The city form lists the cities that have hotels; the hotel form lists the hotels of one city.
CREATE FUNCTION sp_listhoteles(bit_ciudadxhotel boolean DEFAULT false, bit_hotelxciudad boolean DEFAULT false,
    bit_nacional boolean DEFAULT false, bit_internacional boolean DEFAULT false, ciudad text DEFAULT NULL)
RETURNS TABLE ("ID_Hoteles" int, "Nombre" text, "Ciudad" text) LANGUAGE sql AS $$
    SELECT DISTINCT NULL::int, NULL::text, h.ciudad FROM hoteles h
    WHERE $1 AND NOT $2 AND (($3 AND h.nacional) OR ($4 AND NOT h.nacional) OR NOT ($3 OR $4))
    UNION ALL
    SELECT h.id, h.nombre, h.ciudad FROM hoteles h WHERE $2 AND h.ciudad = $5
    ORDER BY 3, 2 $$;
CREATE FUNCTION sp_listtipohabitacion() RETURNS TABLE ("id" int, "Tipo_Habitacion" text) LANGUAGE sql AS
    'SELECT id, descripcion FROM tipohabitacion ORDER BY id';
CREATE FUNCTION sp_listmotivoviaje() RETURNS TABLE ("Id_MotivoViaje" int, "Descripcion" text) LANGUAGE sql AS
    'SELECT id, descripcion FROM motivoviaje ORDER BY id';
CREATE FUNCTION sp_listadicionales(int_servicio int DEFAULT 0, bit_boleto boolean DEFAULT false, bit_hotel boolean DEFAULT false)
RETURNS TABLE ("Id_Adicional" int, "Descripcion" text) LANGUAGE sql AS $$
    SELECT id, descripcion FROM adicionales
    WHERE ($1 = 0 OR servicio = $1) AND (NOT $2 OR boleto) AND (NOT $3 OR hotel) ORDER BY id $$;
CREATE FUNCTION sp_listtipoasiento() RETURNS TABLE ("Id_TipoAsiento" int, "Descripcion" text) LANGUAGE sql AS
    'SELECT id, descripcion FROM tipoasiento ORDER BY id';
CREATE FUNCTION sp_listlineaproducto_qv(activos int DEFAULT 0)
RETURNS TABLE ("id_LineaProducto" int, "Nombre" text, "Descripcion" text, "Activo" boolean) LANGUAGE sql AS
    'SELECT id, nombre, descripcion, activo FROM lineaproducto WHERE $1 = 0 OR activo ORDER BY id';
CREATE FUNCTION sp_listestatussolctd_qv(activos int DEFAULT 0)
RETURNS TABLE ("id_LineaProducto" int, "Nombre" text, "Descripcion" text, "Activo" boolean) LANGUAGE sql AS
    'SELECT id, nombre, descripcion, activo FROM estatus WHERE $1 = 0 OR activo ORDER BY id';
CREATE FUNCTION sp_listclientes(id_corp int DEFAULT 0, id_cliente int DEFAULT 0)
RETURNS TABLE ("id_Cliente" int, "Nombre" text, "Apellido" text, "Email_Corp1" text, "Cod_Empleado" text, "Centro_Costo" text)
LANGUAGE sql AS $$
    SELECT id, nombre, apellido, email_corp1, cod_empleado, centro_costo FROM clientes
    WHERE ($1 = 0 OR clientes.id_corp = $1) AND ($2 = 0 OR id = $2) ORDER BY nombre, apellido $$;

-- Tipo 1 (LIST_USERS.Unico) is the login: the user whose e-mail and password match; tipo 2 lists every user.
CREATE FUNCTION sp_listuserb2c("user" text DEFAULT NULL, clave text DEFAULT NULL, tipo int DEFAULT 1)
RETURNS TABLE ("id_User" int, "id_Cliente" int, "id_Corp" int, "Registro" text, "Activo" boolean, "Nombre" text, "Apellido" text,
    "NombreCompleto" text, "Email_Corp1" text, "Email_Corp2" text, "Cod_Empleado" text, "Centro_Costo" text, "Cargo" text,
    "Corporativo" text, "Cedula" text, "Razon_Social" text) LANGUAGE sql AS $$
    SELECT u.id, c.id, c.id_corp, u.registro, true, c.nombre, c.apellido, c.nombre || ' ' || c.apellido, c.email_corp1,
        c.email_corp2, c.cod_empleado, c.centro_costo, c.cargo, k.nombre, c.cedula, k.razon_social
    FROM users_b2c u JOIN clientes c ON c.id = u.id_cliente JOIN corporativos k ON k.id = c.id_corp
    WHERE $3 = 2 OR (lower(u.email) = lower($1) AND u.clave = $2) $$;
-- 0 registered, -2 the e-mail is no client's, -3 the e-mail already has a user.
CREATE FUNCTION sp_registraruserb2c(email_cl text, registro text DEFAULT NULL, clave text DEFAULT NULL, OUT int_error int)
LANGUAGE plpgsql AS $$
DECLARE v_cliente int;
BEGIN
    SELECT id INTO v_cliente FROM clientes WHERE lower(email_corp1) = lower(email_cl) OR lower(email_corp2) = lower(email_cl) LIMIT 1;
    IF v_cliente IS NULL THEN int_error := -2; RETURN; END IF;
    IF EXISTS (SELECT 1 FROM users_b2c WHERE lower(email) = lower(email_cl)) THEN int_error := -3; RETURN; END IF;
    INSERT INTO users_b2c (id_cliente, email, clave, registro) VALUES (v_cliente, email_cl, sp_registraruserb2c.clave, sp_registraruserb2c.registro);
    int_error := 0;
END $$;

CREATE FUNCTION sp_registrosolicitudcorp(idtipo_solctd int DEFAULT 0, idcorp int DEFAULT 0, idsolicitante int DEFAULT 0,
    registro text DEFAULT NULL, idstatus int DEFAULT 0, idorigen int DEFAULT 0, iddestino int DEFAULT 0, fecha_salida timestamp DEFAULT NULL,
    fecha_llegada timestamp DEFAULT NULL, idaerolinea int DEFAULT 0, idclase int DEFAULT 0, idtipoviaje int DEFAULT 0,
    intcountpax int DEFAULT 0, bitoneway boolean DEFAULT false, idavuelta boolean DEFAULT false, OUT int_error int) LANGUAGE plpgsql AS $$
BEGIN
    INSERT INTO solicitudes_corp (id_tipo_solctd, id_corp, id_solicitante, registro, id_estatus, id_origen, id_destino, fecha_salida,
        fecha_llegada, id_aerolinea, id_clase, id_tipoviaje, cant_pax, bit_oneway, bit_idavuelta)
    VALUES (idtipo_solctd, idcorp, idsolicitante, $4, idstatus, idorigen, iddestino, $8, $9, idaerolinea, idclase, idtipoviaje,
        intcountpax, bitoneway, idavuelta);
    int_error := 0;
END $$;

-- Passengers come from the client ids of id_grpclientes; each takes its seat from the "client-seat" pairs.
CREATE FUNCTION sp_registrarsolicitudtkt(id_corp int DEFAULT 0, idorigen int DEFAULT 0, iddestino int DEFAULT 0,
    fecha_salida timestamp DEFAULT NULL, fecha_llegada timestamp DEFAULT NULL, idaerolinea int DEFAULT 0, idclase int DEFAULT 0,
    idtipoviaje int DEFAULT 0, intcountpax int DEFAULT 0, bitoneway boolean DEFAULT false, idavuelta boolean DEFAULT false,
    id_grpclientes text DEFAULT NULL, registro text DEFAULT NULL, id_solicita int DEFAULT 0, id_motivo int DEFAULT 0,
    observaciones text DEFAULT NULL, id_grppreferencia text DEFAULT NULL, id_grpadicional text DEFAULT NULL,
    id_grpasiento_pax text DEFAULT NULL, OUT int_errortkt int, OUT id_solicitudreg int) LANGUAGE plpgsql AS $$
BEGIN
    INSERT INTO solicitudes_tkt (id_corp, id_solicitante, registro, id_origen, id_destino, id_aerolinea, id_clase, fecha_salida,
        fecha_llegada, id_tipoviaje, cant_pax, id_motivo, grp_clientes, grp_adicional, grp_asiento, grp_preferencia, bit_idavuelta,
        bit_oneway, observaciones)
    VALUES ($1, id_solicita, $13, idorigen, iddestino, idaerolinea, idclase, $4, $5, idtipoviaje, intcountpax, $15, id_grpclientes,
        id_grpadicional, id_grpasiento_pax, id_grppreferencia, idavuelta, bitoneway, $16)
    RETURNING id INTO id_solicitudreg;
    INSERT INTO pasajeros_tkt (id_solicitud, id_cliente, id_tipoasiento)
    SELECT id_solicitudreg, p::int, (SELECT split_part(a, '-', 2)::int FROM regexp_split_to_table(id_grpasiento_pax, ',') a
                                     WHERE a ~ ('^' || p || '-\d+$') LIMIT 1)
    FROM regexp_split_to_table(id_grpclientes, ',') p WHERE p ~ '^\d+$';
    INSERT INTO adicionales_solicitud (id_solicitud, id_adicional)
    SELECT id_solicitudreg, a::int FROM regexp_split_to_table(id_grpadicional, ',') a WHERE a ~ '^\d+$';
    int_errortkt := 0;
END $$;

-- Column positions are those that solicitud_confirm and solicitud_detalle read; a one-way flight
-- arrives on its departure day.
CREATE FUNCTION sp_listsolicitudes_tkt(id_solicitud int DEFAULT 0)
RETURNS TABLE ("id_Solicitud" int, "id_Corp" int, "id_Solicitante" int, "Registro" text, "id_Estatus" int, "id_Origen" int,
    "id_Destino" int, "id_Aerolinea" int, "id_Clase" int, "Fecha_Llegada" timestamp, "Fecha_Salida" timestamp, "id_TipoViaje" int,
    "Cant_Pax" int, "id_Motivo" int, "Grp_Clientes" text, "Grp_Adicional" text, "Grp_Asiento" text, "Grp_Preferencia" text,
    "Localizador" text, "Bit_IdaVuelta" boolean, "Bit_OneWay" boolean, "Observaciones" text, "Nacional" boolean, "id_UserQV" int,
    "Nombre_Solicitante" text, "Apellido_Solicitante" text, "Email_Solicitante" text, "Estatus" text, "Aerolinea" text, "Clase" text,
    "Origen" text, "Destino" text, "Motivo" text, "Ciudad_Origen" text, "Ciudad_Destino" text, "id_UserCorp" int, "Corporativo" text,
    "Solicitante" text, "Fecha_Solicitud" timestamp) LANGUAGE sql AS $$
    SELECT s.id, s.id_corp, s.id_solicitante, s.registro, s.id_estatus, s.id_origen, s.id_destino, s.id_aerolinea, s.id_clase,
        COALESCE(s.fecha_llegada, s.fecha_salida), s.fecha_salida, s.id_tipoviaje, s.cant_pax, s.id_motivo, s.grp_clientes, s.grp_adicional, s.grp_asiento,
        s.grp_preferencia, s.localizador, s.bit_idavuelta, s.bit_oneway, s.observaciones, s.id_tipoviaje = 1, s.id_userqv,
        c.nombre, c.apellido, c.email_corp1, e.nombre, a.descripcion, k.descripcion,
        o.ciudad || ' - ' || o.nombreaeropuerto, d.ciudad || ' - ' || d.nombreaeropuerto, m.descripcion, o.ciudad, d.ciudad,
        s.id_usercorp, cp.nombre, c.nombre || ' ' || c.apellido, s.fecha
    FROM solicitudes_tkt s LEFT JOIN clientes c ON c.id = s.id_solicitante LEFT JOIN estatus e ON e.id = s.id_estatus
    LEFT JOIN aerolineas a ON a.id = s.id_aerolinea LEFT JOIN clasevuelos k ON k.id = s.id_clase
    LEFT JOIN qv_aeropuertos o ON o.id_codaeropuerto = s.id_origen LEFT JOIN qv_aeropuertos d ON d.id_codaeropuerto = s.id_destino
    LEFT JOIN motivoviaje m ON m.id = s.id_motivo LEFT JOIN corporativos cp ON cp.id = s.id_corp
    WHERE $1 = 0 OR s.id = $1 ORDER BY s.id DESC $$;
CREATE FUNCTION sp_listpasajerosxsolicitud_tkt(id_solicitud int DEFAULT 0)
RETURNS TABLE ("id" int, "id_Solicitud" int, "id_Cliente" int, "id_TipoAsiento" int, "Nombre" text, "Apellido" text,
    "Email_Corp1" text, "TipoAsiento" text, "Cargo" text, "Cod_Empleado" text) LANGUAGE sql AS $$
    SELECT p.id, p.id_solicitud, p.id_cliente, p.id_tipoasiento, c.nombre, c.apellido, c.email_corp1, t.descripcion, c.cargo, c.cod_empleado
    FROM pasajeros_tkt p JOIN clientes c ON c.id = p.id_cliente LEFT JOIN tipoasiento t ON t.id = p.id_tipoasiento
    WHERE p.id_solicitud = $1 ORDER BY p.id $$;
CREATE FUNCTION sp_listadicionalesxsolicitud_tkt(id_solicitud int DEFAULT 0)
RETURNS TABLE ("id" int, "id_Solicitud" int, "id_Adicional" int, "Descripcion" text) LANGUAGE sql AS $$
    SELECT x.id, x.id_solicitud, x.id_adicional, a.descripcion FROM adicionales_solicitud x JOIN adicionales a ON a.id = x.id_adicional
    WHERE x.id_solicitud = $1 ORDER BY x.id $$;

-- Guests and their room types come as "client-room" pairs.
CREATE FUNCTION sp_htl_registroreserva(idcorp int DEFAULT 0, idhotel int DEFAULT 0, bitnacional boolean DEFAULT false,
    ciudad text DEFAULT NULL, bitinterncnal boolean DEFAULT false, propietarioqv text DEFAULT NULL, solicitante int DEFAULT 0,
    checkin timestamp DEFAULT NULL, checkout timestamp DEFAULT NULL, canthuespedes int DEFAULT 0, registro text DEFAULT NULL,
    observaciones text DEFAULT NULL, idhusp_hab text DEFAULT NULL, cantnoches int DEFAULT 0, id_grpadicional text DEFAULT NULL,
    OUT int_error int, OUT id_solicitudreg int) LANGUAGE plpgsql AS $$
BEGIN
    INSERT INTO solicitudes_htl (id_corp, id_hotel, ciudad, propietario_qv, id_solicitante, registro, cant_noches, grp_huespedes,
        grp_adicional, observaciones, bit_nacional, bit_internacional, checkin, checkout, cant_huespedes)
    VALUES (idcorp, NULLIF(idhotel, 0), $4, propietarioqv, solicitante, $11, cantnoches, idhusp_hab, id_grpadicional, $12,
        bitnacional, bitinterncnal, $8, $9, canthuespedes)
    RETURNING id INTO id_solicitudreg;
    INSERT INTO huespedes_htl (id_solicitud, id_cliente, id_tipohabitacion)
    SELECT id_solicitudreg, split_part(h, '-', 1)::int, NULLIF(split_part(h, '-', 2)::int, 0)
    FROM regexp_split_to_table(idhusp_hab, ',') h WHERE h ~ '^\d+-\d+$';
    INSERT INTO adicionales_solicitud (id_solicitud, id_adicional)
    SELECT id_solicitudreg, a::int FROM regexp_split_to_table(id_grpadicional, ',') a WHERE a ~ '^\d+$';
    int_error := 0;
END $$;
-- Column positions are those that reserva_confirm and reserva_detalle read.
CREATE FUNCTION sp_listsolicitudes_htl(id_solicitud int DEFAULT 0)
RETURNS TABLE ("id_Solicitud" int, "id_Corp" int, "id_Hotel" int, "Ciudad_Solicitud" text, "Propietario_QV" text,
    "id_Solicitante" int, "Registro" text, "id_Estatus" int, "Cant_Noches" int, "Grp_Huespedes" text, "Grp_Adicional" text,
    "id_UserQV" int, "Observaciones" text, "Nacional" boolean, "Internacional" boolean, "CheckIn" timestamp, "CheckOut" timestamp,
    "id_UserCorp" int, "Direccion" text, "Email_Solicitante" text, "Cant_Huespedes" int, "Nombre_Solicitante" text,
    "Apellido_Solicitante" text, "Ciudad" text, "Pais" text, "Tipo" text, "Servicio" int, "Solicitante" text, "Estatus" text,
    "Hotel" text, "Fecha_Solicitud" timestamp, "Corporativo" text) LANGUAGE sql AS $$
    SELECT s.id, s.id_corp, s.id_hotel, s.ciudad, s.propietario_qv, s.id_solicitante, s.registro, s.id_estatus, s.cant_noches,
        s.grp_huespedes, s.grp_adicional, s.id_userqv, s.observaciones, s.bit_nacional, s.bit_internacional, s.checkin, s.checkout,
        s.id_usercorp, h.direccion, c.email_corp1, s.cant_huespedes, c.nombre, c.apellido, s.ciudad, h.pais, 'Hospedaje', 11,
        c.nombre || ' ' || c.apellido, e.nombre, h.nombre, s.fecha, cp.nombre
    FROM solicitudes_htl s LEFT JOIN hoteles h ON h.id = s.id_hotel LEFT JOIN clientes c ON c.id = s.id_solicitante
    LEFT JOIN estatus e ON e.id = s.id_estatus LEFT JOIN corporativos cp ON cp.id = s.id_corp
    WHERE $1 = 0 OR s.id = $1 ORDER BY s.id DESC $$;
CREATE FUNCTION sp_listhuespedesxsolicitud_htl(id_solicitud int DEFAULT 0)
RETURNS TABLE ("id" int, "id_Solicitud" int, "id_Cliente" int, "Nombre" text, "Apellido" text, "Email_Corp1" text,
    "id_TipoHabitacion" int, "Tipo_Habitacion" text, "Cargo" text, "Cod_Empleado" text) LANGUAGE sql AS $$
    SELECT g.id, g.id_solicitud, g.id_cliente, c.nombre, c.apellido, c.email_corp1, g.id_tipohabitacion, t.descripcion, c.cargo, c.cod_empleado
    FROM huespedes_htl g JOIN clientes c ON c.id = g.id_cliente LEFT JOIN tipohabitacion t ON t.id = g.id_tipohabitacion
    WHERE g.id_solicitud = $1 ORDER BY g.id $$;

-- Sets the status of a flight or hotel request; -1 when there is no such request.
CREATE FUNCTION sp_actualizarsolicitud(id_solicitud int, id_estatus int, id_userqv int DEFAULT 0, id_usercorp int DEFAULT 0,
    OUT int_error int) LANGUAGE plpgsql AS $$
BEGIN
    UPDATE solicitudes_tkt SET id_estatus = $2, id_userqv = $3, id_usercorp = $4 WHERE id = $1;
    IF NOT FOUND THEN
        UPDATE solicitudes_htl SET id_estatus = $2, id_userqv = $3, id_usercorp = $4 WHERE id = $1;
    END IF;
    int_error := CASE WHEN FOUND THEN 0 ELSE -1 END;
END $$;
CREATE FUNCTION sp_b2c_enviarcorreo(strremitente text DEFAULT NULL, strreceptor text DEFAULT NULL, strreceptorcopy text DEFAULT NULL,
    strmensaje text DEFAULT NULL, strsubject text DEFAULT NULL, OUT int_error int) LANGUAGE plpgsql AS $$
BEGIN
    INSERT INTO correos_b2c (remitente, receptor, copia, asunto, mensaje) VALUES ($1, $2, $3, $5, $4);
    int_error := 0;
END $$;

-- Master data.
INSERT INTO qv_aeropuertos VALUES
    (1, 'CCS', 'Aeropuerto Internacional Simón Bolívar', 'Caracas', 'Venezuela', 1),
    (2, 'MAR', 'Aeropuerto Internacional La Chinita', 'Maracaibo', 'Venezuela', 1),
    (3, 'VLN', 'Aeropuerto Internacional Arturo Michelena', 'Valencia', 'Venezuela', 1),
    (4, 'PMV', 'Aeropuerto Internacional Santiago Mariño', 'Porlamar', 'Venezuela', 1),
    (5, 'BOG', 'Aeropuerto Internacional El Dorado', 'Bogotá', 'Colombia', 0),
    (6, 'MIA', 'Aeropuerto Internacional de Miami', 'Miami', 'Estados Unidos', 0),
    (7, 'MAD', 'Aeropuerto Adolfo Suárez Madrid-Barajas', 'Madrid', 'España', 0),
    (8, 'PTY', 'Aeropuerto Internacional de Tocumen', 'Panamá', 'Panamá', 0);
INSERT INTO clasevuelos VALUES (1, 'Económica'), (2, 'Ejecutiva'), (3, 'Primera');
INSERT INTO aerolineas VALUES (1, 'Avior'), (2, 'Laser'), (3, 'Copa Airlines'), (4, 'Iberia');
INSERT INTO hoteles VALUES
    (1, 'Hotel Ávila', 'Caracas', 'Venezuela', 'San Bernardino', true),
    (2, 'Hotel Tamanaco', 'Caracas', 'Venezuela', 'Las Mercedes', true),
    (3, 'Hotel del Lago', 'Maracaibo', 'Venezuela', 'Av. El Milagro', true),
    (4, 'Hotel Bogotá Plaza', 'Bogotá', 'Colombia', 'Calle 100', false),
    (5, 'Hotel Bayfront', 'Miami', 'Estados Unidos', 'Biscayne Blvd', false),
    (6, 'Hotel Gran Vía', 'Madrid', 'España', 'Gran Vía', false);
INSERT INTO tipohabitacion VALUES (1, 'Sencilla'), (2, 'Doble'), (3, 'Suite');
INSERT INTO motivoviaje VALUES (1, 'Negocios'), (2, 'Capacitación'), (3, 'Evento');
INSERT INTO adicionales VALUES (1, 'Traslado', 2, true, true), (2, 'Equipaje adicional', 2, true, false),
    (3, 'Asistencia en viaje', 2, true, true), (4, 'Alquiler de vehículo', 2, true, true), (5, 'Desayuno', 2, false, true),
    (6, 'Lavandería', 2, false, true);
INSERT INTO tipoasiento VALUES (1, 'Ventana'), (2, 'Pasillo'), (3, 'Centro');
INSERT INTO estatus VALUES (1, 'Enviada', 'Solicitud enviada por el cliente', true), (2, 'Recibida', 'Solicitud recibida por la agencia', true),
    (3, 'En proceso', 'Solicitud en proceso', true), (4, 'Cerrada', 'Solicitud cerrada', true), (5, 'Anulada', 'Solicitud anulada', false);
INSERT INTO lineaproducto VALUES (1, 'Boletería', 'Boletos aéreos', true), (2, 'Hoteles', 'Reservas de hotel', true),
    (3, 'Paquetes', 'Paquetes turísticos', false);
INSERT INTO corporativos VALUES (1, 'Norterio Group', 'Norterio Group C.A.');
INSERT INTO clientes VALUES
    (1, 1, 'María', 'González', 'V-12345678', 'Gerente de Ventas', 'maria.gonzalez@norterio.example', 'maria@personal.example', 'E-001', 'CC-100'),
    (2, 1, 'José', 'Rodríguez', 'V-23456789', 'Analista', 'jose.rodriguez@norterio.example', NULL, 'E-002', 'CC-200'),
    (3, 1, 'Ana', 'Martínez', 'V-34567890', 'Coordinadora', 'ana.martinez@norterio.example', NULL, 'E-003', 'CC-100'),
    (4, 1, 'Carlos', 'López', 'V-45678901', 'Director', 'carlos.lopez@norterio.example', NULL, 'E-004', 'CC-300');
