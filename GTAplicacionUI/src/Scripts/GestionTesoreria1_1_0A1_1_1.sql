-- From 1.1.0 to 1.1.1: the current schema (GestionTesoreria.sql) is the only one known, so this step only moves the version.
UPDATE [InfoSistema] SET [ValorInfoSistema] = '1.1.1' WHERE [IDInfoSistema] = 1
GO
