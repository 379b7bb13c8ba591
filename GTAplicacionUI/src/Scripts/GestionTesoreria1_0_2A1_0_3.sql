-- From 1.0.2 to 1.0.3: the current schema (GestionTesoreria.sql) is the only one known, so this step only moves the version.
UPDATE [InfoSistema] SET [ValorInfoSistema] = '1.0.3' WHERE [IDInfoSistema] = 1
GO
