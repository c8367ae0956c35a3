-- The user ClsVariablesSesion connects as, with the password written there; local connections only.
CREATE USER IF NOT EXISTS 'app_user'@'localhost' IDENTIFIED BY '<DB_PASSWORD>';
CREATE USER IF NOT EXISTS 'app_user'@'127.0.0.1' IDENTIFIED BY '<DB_PASSWORD>';
GRANT SELECT, INSERT, UPDATE, DELETE, CREATE TEMPORARY TABLES ON draveren.* TO 'app_user'@'localhost';
GRANT SELECT, INSERT, UPDATE, DELETE, CREATE TEMPORARY TABLES ON draveren.* TO 'app_user'@'127.0.0.1';
