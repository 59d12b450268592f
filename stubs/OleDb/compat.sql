-- Stand-in for OLE DB over PostgreSQL: what the given T-SQL needs and PostgreSQL lacks. Run by the
-- stand-in's first Open in each process, and by stubs/services.sh before src/schema.sql. Idempotent.
--   getdate()        the current date and time (of the statement), as timestamp
--   datetime         a type name for create table / cast
--   isnull(a, b)     coalesce; anycompatible lets isnull(int_column, 1.5) or isnull(sum(x), 0) resolve
--   text + text      string concatenation, A01+' '+C01; numeric + stays as it was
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
END $$;
