-- From 1.1.3 to 1.1.4: the current schema (GestionTesoreria.sql) is the only one known, so this step only moves the version.
UPDATE [InfoSistema] SET [ValorInfoSistema] = '1.1.4' WHERE [IDInfoSistema] = 1
GO
