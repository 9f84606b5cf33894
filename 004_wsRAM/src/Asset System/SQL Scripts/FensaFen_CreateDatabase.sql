-- Creates the program's database, named as ApplicationVariables.gStrDatabaseName; run on the server's master catalog before FensaFen_CreateTables.sql.
CREATE DATABASE [CyrofenAssetConsumableManagement];
