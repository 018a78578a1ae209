-- SQL Server built-ins that the project's given SQL calls, as PostgreSQL functions, so that the
-- data server stand-in can run that SQL as written.
CREATE OR REPLACE FUNCTION isnull(anycompatible, anycompatible) RETURNS anycompatible
    LANGUAGE sql IMMUTABLE AS 'SELECT COALESCE($1, $2)';
CREATE OR REPLACE FUNCTION getdate() RETURNS timestamp
    LANGUAGE sql STABLE AS 'SELECT LOCALTIMESTAMP';
CREATE OR REPLACE FUNCTION len(text) RETURNS integer
    LANGUAGE sql IMMUTABLE AS 'SELECT LENGTH(RTRIM($1))';
-- SQL Server's bit: an integer here, so that the given SQL's = 1, SET x = 0 and 0/1 parameters run;
-- the data server answers a column declared bit_ as Boolean, as SQL Server's client gets a bit.
DO $$ BEGIN
    CREATE DOMAIN bit_ AS integer;
EXCEPTION WHEN duplicate_object THEN NULL;
END $$;
