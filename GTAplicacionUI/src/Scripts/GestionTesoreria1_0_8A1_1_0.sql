-- From 1.0.8 to 1.1.0: the current schema (GestionTesoreria.sql) is the only one known, so this step only moves the version.
UPDATE [InfoSistema] SET [ValorInfoSistema] = '1.1.0' WHERE [IDInfoSistema] = 1
GO
