-- From 1.0.7 to 1.0.8: the current schema (GestionTesoreria.sql) is the only one known, so this step only moves the version.
UPDATE [InfoSistema] SET [ValorInfoSistema] = '1.0.8' WHERE [IDInfoSistema] = 1
GO
