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
-- A bit stores 1 for any value but 0 (VB's True is -1): each table with a bit_ column stores it so.
CREATE OR REPLACE FUNCTION bit_store() RETURNS trigger LANGUAGE plpgsql AS $$ BEGIN
    RETURN jsonb_populate_record(NEW, (SELECT jsonb_object_agg(c, ((to_jsonb(NEW) ->> c)::integer <> 0)::integer) FROM unnest(TG_ARGV) c));
END $$;
CREATE OR REPLACE FUNCTION bit_tables() RETURNS event_trigger LANGUAGE plpgsql AS $$ DECLARE t regclass; cols text; BEGIN
    FOR t IN SELECT DISTINCT objid::regclass FROM pg_event_trigger_ddl_commands() WHERE object_type = 'table' LOOP
        SELECT string_agg(quote_literal(attname), ', ') INTO cols FROM pg_attribute WHERE attrelid = t AND atttypid = 'bit_'::regtype AND NOT attisdropped;
        IF cols IS NOT NULL THEN
            EXECUTE format('CREATE OR REPLACE TRIGGER bit_ BEFORE INSERT OR UPDATE ON %s FOR EACH ROW EXECUTE FUNCTION bit_store(%s)', t, cols);
        END IF;
    END LOOP;
END $$;
DROP EVENT TRIGGER IF EXISTS bit_tables;
CREATE EVENT TRIGGER bit_tables ON ddl_command_end WHEN TAG IN ('CREATE TABLE', 'ALTER TABLE') EXECUTE FUNCTION bit_tables();
