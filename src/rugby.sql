-- Esquema de la base de datos de Rugby XXI para PostgreSQL: las tablas y columnas que lee y
-- escribe el programa. Las fechas se leen con el dia primero, como las escribe el programa.
DO $$ BEGIN
    EXECUTE format('ALTER DATABASE %I SET DateStyle = %L', current_database(), 'ISO, DMY');
END $$;
SET DateStyle = 'ISO, DMY';

CREATE TABLE cfg (
    empresaNombre varchar(100),
    empresaCUIT varchar(30),
    timeout integer,
    reintentos integer
);
INSERT INTO cfg (empresaNombre, empresaCUIT, timeout, reintentos) VALUES ('Mi Empresa', 'Mi CUIT', 2, 2);

-- formUsuarios busca, ordena y borra por usuario_id, usuario_apellido, usuario_nombre y
-- usuario_login; el resto del programa lee idUsuario, apellido, nombre y login.
CREATE TABLE usuarios (
    idUsuario serial PRIMARY KEY,
    apellido varchar(50),
    nombre varchar(50),
    login varchar(30),
    clave varchar(50),
    permisoCFG varchar(1),
    permisoUsuarios varchar(1),
    permisoEquipos varchar(1),
    permisoTouchs varchar(1),
    permisoLeer varchar(1),
    permisoBorrar varchar(1),
    permisoFechaHora varchar(1),
    permisoReset varchar(1),
    permisoInhabilitar varchar(1),
    permisoHabilitar varchar(1),
    permisoNumerar varchar(1),
    permisoFichadas varchar(1),
    permisoSerenos varchar(1),
    permisoRecorridos varchar(1),
    permisoRondas varchar(1),
    permisoProcesar varchar(1),
    usuario_id integer GENERATED ALWAYS AS (idUsuario) STORED,
    usuario_apellido varchar(50) GENERATED ALWAYS AS (apellido) STORED,
    usuario_nombre varchar(50) GENERATED ALWAYS AS (nombre) STORED,
    usuario_login varchar(30) GENERATED ALWAYS AS (login) STORED
);

CREATE TABLE relojes (
    idreloj serial PRIMARY KEY,
    descripcion varchar(50),
    numero integer,
    serie varchar(50),
    velocidad varchar(10),
    modelo varchar(2),
    archivo varchar(255)
);

CREATE TABLE fichadas (
    idfichada serial PRIMARY KEY,
    idReloj integer,
    numeroReloj varchar(10),
    fechaTexto varchar(8),
    horaTexto varchar(5),
    horaMinutos integer,
    touch varchar(10),
    evento integer
);

CREATE TABLE auditoria (
    idauditoria serial PRIMARY KEY,
    aud_fecha timestamp,
    aud_idusuario integer,
    aud_funcion varchar(50),
    aud_antes text,
    aud_despues text,
    aud_operacion varchar(30)
);

CREATE TABLE serenos (
    idSereno serial PRIMARY KEY,
    ser_apynom varchar(40),
    ser_documento varchar(15),
    ser_telefono varchar(15),
    ser_direccion varchar(60),
    ser_observacion varchar(255)
);

CREATE TABLE recorridos (
    idRecorrido serial PRIMARY KEY,
    rec_descripcion varchar(40),
    rec_tiempo integer
);

CREATE TABLE recorrido_estaciones (
    idRecorrido integer,
    idEstacion integer,
    orden integer,
    tiempo integer
);

CREATE TABLE rondas (
    idRonda serial PRIMARY KEY,
    ron_descripcion varchar(40),
    ron_sereno integer,
    ron_recorrido integer,
    ron_comienzo integer,
    ron_frecuencia integer,
    ron_veces integer,
    ron_dias varchar(7)
);

CREATE TABLE touchs (
    idtouch serial PRIMARY KEY,
    descripcion varchar(50),
    numero varchar(10)
);
