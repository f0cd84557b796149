-- WMSCE.SDF, the device's local settings database (SQL Server CE on the device; an SQLite file
-- here, see stubs/System.Data.SqlServerCe). The build turns this script into WMSCE.SDF next to
-- WMSRF3.exe. Text compares without regard to case, as in SQL Server CE.

-- Device settings, one value per key (CE_SYSTEM_CONFIG_ReadOne / _UpdateValue).
create table ce_system_config (
  config_key nvarchar(50) collate nocase not null primary key,
  config_value nvarchar(255) collate nocase
);

-- Settings per user, one value per user and key (CE_USER_CONFIG_ReadOne / _UpdateValue).
create table ce_user_config (
  user_id nvarchar(50) collate nocase not null,
  config_key nvarchar(100) collate nocase not null,
  config_value nvarchar(255) collate nocase,
  primary key (user_id, config_key)
);

-- SQL Server connections chosen before (frmSetup, frmPopup.PopupDBConnections).
create table ce_db_connection (
  row_id integer primary key autoincrement,
  db_server nvarchar(100) collate nocase,
  db_database nvarchar(100) collate nocase,
  db_user_id nvarchar(50) collate nocase,
  db_pwd_encrypted nvarchar(255),
  db_tcp_port int,
  db_connect_timeout int
);

-- ce_field_label (language, org_name, ud_name) is left out: at start the program creates it
-- (CE_FIELD_LABEL_CreateTable) and fills it from the server when it is missing.

-- The site's SQL Server: the stand-in on this machine. DB_PWD_ENCRYPTED is left out, so the
-- program's built-in password is used.
insert into ce_system_config (config_key, config_value) values ('DB_SERVER', '127.0.0.1');
insert into ce_system_config (config_key, config_value) values ('DB_TCP_PORT', '14333');
insert into ce_system_config (config_key, config_value) values ('DB_DATABASE', 'WMS');
insert into ce_system_config (config_key, config_value) values ('DB_USER_ID', 'sa');
insert into ce_system_config (config_key, config_value) values ('DB_CONNECT_TIMEOUT', '15');
-- Blank: the program takes the carton menus.
insert into ce_system_config (config_key, config_value) values ('MENU_TYPE', '');
