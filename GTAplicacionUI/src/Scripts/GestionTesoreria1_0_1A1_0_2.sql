-- From 1.0.1 to 1.0.2: the current schema (GestionTesoreria.sql) is the only one known, so this step only moves the version.
UPDATE [InfoSistema] SET [ValorInfoSistema] = '1.0.2' WHERE [IDInfoSistema] = 1
GO
