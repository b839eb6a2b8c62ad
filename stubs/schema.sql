-- The tables the program reads, and those of the stand-ins in stubs/, with no rows. The start lays
-- Trad.mdb and the application database from it.
CREATE TABLE Lis_Perso_Seg (Disco TEXT, Codi_proce TEXT, hostName TEXT, IP TEXT);
CREATE TABLE TRAD4 (tr4aplic TEXT, tr4idiom TEXT);
CREATE TABLE ZALVOVEL_Persianas (pers_disco TEXT, pers_codiempleado_ultimasesion INTEGER);
CREATE TABLE Con_Empleados (con_codigo_empleado INTEGER, con_nombre_empleado TEXT, con_apellido_empleado TEXT);
CREATE TABLE Incidencias (inc_aplicacion TEXT, inc_texto1 TEXT, inc_texto2 TEXT, inc_texto3 TEXT, inc_codigo TEXT, inc_empleado INTEGER, inc_texto TEXT);
CREATE TABLE Colores_Terminal (col_disco TEXT, col_proceso TEXT, col_padre TEXT, col_hijo TEXT, col_letra TEXT, col_boton TEXT, col_marcoboton TEXT, col_barras TEXT);
CREATE TABLE Traducciones (trd_original TEXT, trd_traduccion TEXT);
