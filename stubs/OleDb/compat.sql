-- Stand-in for OLE DB over PostgreSQL: what the given T-SQL needs and PostgreSQL lacks. Run by the
-- stand-in's first Open in each process, and by stubs/services.sh before src/schema.sql. Idempotent.
--   getdate()        the current date and time (of the statement), as timestamp
--   datetime         a type name for create table / cast
--   isnull(a, b)     coalesce; anycompatible lets isnull(int_column, 1.5) or isnull(sum(x), 0) resolve
--   text + text      string concatenation, A01+' '+C01; numeric + stays as it was
--   keep_key_order   CLUSTER a table on its primary key; the stand-in calls it after an UPDATE or INSERT, so a
--                    query without ORDER BY reads the rows in key order, as from SQL Server's clustered key
DO $$ BEGIN
PERFORM pg_advisory_xact_lock(7274701);
IF to_regtype('public.datetime') IS NULL THEN CREATE DOMAIN public.datetime AS timestamp(3); END IF;
IF to_regprocedure('public.getdate()') IS NULL THEN
    CREATE FUNCTION public.getdate() RETURNS timestamp LANGUAGE sql STABLE AS 'select statement_timestamp()::timestamp';
END IF;
IF to_regprocedure('public.isnull(anycompatible,anycompatible)') IS NULL THEN
    CREATE FUNCTION public.isnull(anycompatible, anycompatible) RETURNS anycompatible LANGUAGE sql IMMUTABLE AS 'select coalesce($1, $2)';
END IF;
IF NOT EXISTS (SELECT FROM pg_operator WHERE oprname = '+' AND oprleft = 'text'::regtype AND oprright = 'text'::regtype) THEN
    CREATE OPERATOR public.+ (LEFTARG = text, RIGHTARG = text, FUNCTION = textcat);
END IF;
IF to_regprocedure('public.keep_key_order(regclass)') IS NULL THEN
    CREATE FUNCTION public.keep_key_order(regclass) RETURNS void LANGUAGE plpgsql STRICT AS $f$
    DECLARE k name := (SELECT c.relname FROM pg_index i JOIN pg_class c ON c.oid = i.indexrelid WHERE i.indrelid = $1 AND i.indisprimary);
    BEGIN IF k IS NOT NULL THEN EXECUTE format('CLUSTER %s USING %I', $1, k); END IF; END $f$;
END IF;
END $$;
