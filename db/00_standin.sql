-- 00_standin.sql: objects the SQL Server stand-in (stubs/SqlServerStandIn, a stand-in for SQL Server used
-- for development and tests, over PostgreSQL) leans on when it rewrites T-SQL, in schema dbo:
-- boolean/integer comparisons, string '+', getdate() on the datetime grid, isnull/len/charindex/newid,
-- dateadd/datediff/datepart, SUM/AVG with SQL Server result types (dbo.tsum/dbo.tavg), the rowversion
-- sequence and trigger function, and dbo.sync_identity. Loaded first: psql -v ON_ERROR_STOP=1 -f.

SET client_min_messages = warning;
CREATE SCHEMA IF NOT EXISTS dbo;
SET search_path = dbo, public;

-- ---- bit columns compared with integers (LINQ sends [ativo] = 1, NOT ([ativo] = 1)) ----
CREATE OR REPLACE FUNCTION dbo.bool_eq_int(boolean, integer) RETURNS boolean
    LANGUAGE sql IMMUTABLE AS $$ SELECT $1 = ($2 <> 0) $$;
CREATE OR REPLACE FUNCTION dbo.bool_ne_int(boolean, integer) RETURNS boolean
    LANGUAGE sql IMMUTABLE AS $$ SELECT $1 <> ($2 <> 0) $$;
CREATE OR REPLACE FUNCTION dbo.int_eq_bool(integer, boolean) RETURNS boolean
    LANGUAGE sql IMMUTABLE AS $$ SELECT ($1 <> 0) = $2 $$;
CREATE OR REPLACE FUNCTION dbo.int_ne_bool(integer, boolean) RETURNS boolean
    LANGUAGE sql IMMUTABLE AS $$ SELECT ($1 <> 0) <> $2 $$;

DROP OPERATOR IF EXISTS dbo.= (boolean, integer);
DROP OPERATOR IF EXISTS dbo.<> (boolean, integer);
DROP OPERATOR IF EXISTS dbo.= (integer, boolean);
DROP OPERATOR IF EXISTS dbo.<> (integer, boolean);
CREATE OPERATOR dbo.= (LEFTARG = boolean, RIGHTARG = integer, FUNCTION = dbo.bool_eq_int,
    COMMUTATOR = OPERATOR(dbo.=), NEGATOR = OPERATOR(dbo.<>));
CREATE OPERATOR dbo.<> (LEFTARG = boolean, RIGHTARG = integer, FUNCTION = dbo.bool_ne_int,
    COMMUTATOR = OPERATOR(dbo.<>), NEGATOR = OPERATOR(dbo.=));
CREATE OPERATOR dbo.= (LEFTARG = integer, RIGHTARG = boolean, FUNCTION = dbo.int_eq_bool,
    COMMUTATOR = OPERATOR(dbo.=), NEGATOR = OPERATOR(dbo.<>));
CREATE OPERATOR dbo.<> (LEFTARG = integer, RIGHTARG = boolean, FUNCTION = dbo.int_ne_bool,
    COMMUTATOR = OPERATOR(dbo.<>), NEGATOR = OPERATOR(dbo.=));

-- ---- string concatenation with + (NULL + 'x' is NULL, as in SQL Server) ----
DROP OPERATOR IF EXISTS dbo.+ (text, text);
CREATE OPERATOR dbo.+ (LEFTARG = text, RIGHTARG = text, FUNCTION = pg_catalog.textcat);

-- ---- dates: SQL Server's datetime keeps 1/300 s; values made here stay on that grid ----
CREATE OR REPLACE FUNCTION dbo.datetime_grid(t timestamp) RETURNS timestamp(3)
    LANGUAGE sql IMMUTABLE STRICT AS $$
    SELECT (date_trunc('second', t)
        + trunc(round(extract(epoch FROM t - date_trunc('second', t)) * 300) / 0.3 + 0.5) * interval '1 millisecond')::timestamp(3)
$$;
CREATE OR REPLACE FUNCTION dbo.getdate() RETURNS timestamp(3)
    LANGUAGE sql VOLATILE AS $$ SELECT dbo.datetime_grid(clock_timestamp()::timestamp) $$;
CREATE OR REPLACE FUNCTION dbo.getutcdate() RETURNS timestamp(3)
    LANGUAGE sql VOLATILE AS $$ SELECT dbo.datetime_grid(clock_timestamp() AT TIME ZONE 'UTC') $$;
CREATE OR REPLACE FUNCTION dbo.sysdatetime() RETURNS timestamp
    LANGUAGE sql VOLATILE AS $$ SELECT clock_timestamp()::timestamp $$;

CREATE OR REPLACE FUNCTION dbo.dateadd(unit text, n double precision, d timestamp) RETURNS timestamp
    LANGUAGE sql IMMUTABLE AS $$
    SELECT d + trunc(n) * CASE lower(unit)
        WHEN 'year' THEN interval '1 year' WHEN 'quarter' THEN interval '3 months' WHEN 'month' THEN interval '1 month'
        WHEN 'week' THEN interval '7 days' WHEN 'hour' THEN interval '1 hour' WHEN 'minute' THEN interval '1 minute'
        WHEN 'second' THEN interval '1 second' WHEN 'millisecond' THEN interval '1 millisecond'
        ELSE interval '1 day' END
$$;

CREATE OR REPLACE FUNCTION dbo.datediff(unit text, a timestamp, b timestamp) RETURNS integer
    LANGUAGE sql IMMUTABLE AS $$
    SELECT (CASE lower(unit)
        WHEN 'year' THEN extract(year FROM b) - extract(year FROM a)
        WHEN 'quarter' THEN (extract(year FROM b) * 4 + extract(quarter FROM b)) - (extract(year FROM a) * 4 + extract(quarter FROM a))
        WHEN 'month' THEN (extract(year FROM b) * 12 + extract(month FROM b)) - (extract(year FROM a) * 12 + extract(month FROM a))
        WHEN 'week' THEN ((b::date - extract(dow FROM b)::int) - (a::date - extract(dow FROM a)::int)) / 7
        WHEN 'hour' THEN floor(extract(epoch FROM date_trunc('hour', b) - date_trunc('hour', a)) / 3600)
        WHEN 'minute' THEN floor(extract(epoch FROM date_trunc('minute', b) - date_trunc('minute', a)) / 60)
        WHEN 'second' THEN floor(extract(epoch FROM date_trunc('second', b) - date_trunc('second', a)))
        WHEN 'millisecond' THEN floor(extract(epoch FROM date_trunc('milliseconds', b) - date_trunc('milliseconds', a)) * 1000)
        ELSE b::date - a::date END)::integer
$$;

CREATE OR REPLACE FUNCTION dbo.datepart(unit text, d timestamp) RETURNS integer
    LANGUAGE sql IMMUTABLE AS $$
    SELECT (CASE lower(unit)
        WHEN 'year' THEN extract(year FROM d) WHEN 'quarter' THEN extract(quarter FROM d)
        WHEN 'month' THEN extract(month FROM d) WHEN 'dayofyear' THEN extract(doy FROM d)
        WHEN 'week' THEN (extract(doy FROM d)::int + extract(dow FROM date_trunc('year', d))::int - 1) / 7 + 1
        WHEN 'weekday' THEN extract(dow FROM d) + 1 WHEN 'hour' THEN extract(hour FROM d)
        WHEN 'minute' THEN extract(minute FROM d) WHEN 'second' THEN floor(extract(second FROM d))
        WHEN 'millisecond' THEN floor(extract(milliseconds FROM d))::int % 1000
        ELSE extract(day FROM d) END)::integer
$$;

-- ---- string and other functions of T-SQL ----
CREATE OR REPLACE FUNCTION dbo.isnull(anycompatible, anycompatible) RETURNS anycompatible
    LANGUAGE sql IMMUTABLE AS $$ SELECT coalesce($1, $2) $$;
CREATE OR REPLACE FUNCTION dbo.len(text) RETURNS integer
    LANGUAGE sql IMMUTABLE STRICT AS $$ SELECT length(rtrim($1, ' ')) $$;
-- text counts as nvarchar (2 bytes a character): LINQ tests DATALENGTH(@p) / 2 = 0 for nvarchar parameters
CREATE OR REPLACE FUNCTION dbo.datalength(text) RETURNS integer
    LANGUAGE sql IMMUTABLE STRICT AS $$ SELECT 2 * length($1) $$;
CREATE OR REPLACE FUNCTION dbo.datalength(bytea) RETURNS integer
    LANGUAGE sql IMMUTABLE STRICT AS $$ SELECT octet_length($1) $$;
CREATE OR REPLACE FUNCTION dbo.charindex(sub text, s text) RETURNS integer
    LANGUAGE sql IMMUTABLE STRICT AS $$ SELECT strpos(s, sub) $$;
CREATE OR REPLACE FUNCTION dbo.charindex(sub text, s text, start integer) RETURNS integer
    LANGUAGE sql IMMUTABLE STRICT AS $$
    SELECT CASE WHEN strpos(substr(s, greatest(start, 1)), sub) = 0 THEN 0
                ELSE strpos(substr(s, greatest(start, 1)), sub) + greatest(start, 1) - 1 END
$$;
CREATE OR REPLACE FUNCTION dbo.replicate(text, integer) RETURNS text
    LANGUAGE sql IMMUTABLE STRICT AS $$ SELECT repeat($1, $2) $$;
CREATE OR REPLACE FUNCTION dbo.space(integer) RETURNS text
    LANGUAGE sql IMMUTABLE STRICT AS $$ SELECT repeat(' ', $1) $$;
CREATE OR REPLACE FUNCTION dbo.newid() RETURNS uuid
    LANGUAGE sql VOLATILE AS $$ SELECT gen_random_uuid() $$;

-- ---- SUM and AVG with SQL Server's result types (SUM(int) is int, AVG(int) is int) ----
CREATE OR REPLACE FUNCTION dbo.tsum_int2(integer, smallint) RETURNS integer
    LANGUAGE sql IMMUTABLE AS $$ SELECT CASE WHEN $2 IS NULL THEN $1 ELSE coalesce($1, 0) + $2 END $$;
CREATE OR REPLACE FUNCTION dbo.tavg_acc(numeric[], smallint) RETURNS numeric[]
    LANGUAGE sql IMMUTABLE AS $$ SELECT CASE WHEN $2 IS NULL THEN $1 ELSE ARRAY[$1[1] + 1, $1[2] + $2] END $$;
CREATE OR REPLACE FUNCTION dbo.tavg_acc(numeric[], integer) RETURNS numeric[]
    LANGUAGE sql IMMUTABLE AS $$ SELECT CASE WHEN $2 IS NULL THEN $1 ELSE ARRAY[$1[1] + 1, $1[2] + $2] END $$;
CREATE OR REPLACE FUNCTION dbo.tavg_acc(numeric[], bigint) RETURNS numeric[]
    LANGUAGE sql IMMUTABLE AS $$ SELECT CASE WHEN $2 IS NULL THEN $1 ELSE ARRAY[$1[1] + 1, $1[2] + $2] END $$;
CREATE OR REPLACE FUNCTION dbo.tavg_acc(numeric[], numeric) RETURNS numeric[]
    LANGUAGE sql IMMUTABLE AS $$ SELECT CASE WHEN $2 IS NULL THEN $1 ELSE ARRAY[$1[1] + 1, $1[2] + $2] END $$;
CREATE OR REPLACE FUNCTION dbo.tavg_int(numeric[]) RETURNS integer
    LANGUAGE sql IMMUTABLE AS $$ SELECT CASE WHEN $1[1] = 0 THEN NULL ELSE trunc($1[2] / $1[1])::integer END $$;
CREATE OR REPLACE FUNCTION dbo.tavg_bigint(numeric[]) RETURNS bigint
    LANGUAGE sql IMMUTABLE AS $$ SELECT CASE WHEN $1[1] = 0 THEN NULL ELSE trunc($1[2] / $1[1])::bigint END $$;
CREATE OR REPLACE FUNCTION dbo.tavg_numeric(numeric[]) RETURNS numeric
    LANGUAGE sql IMMUTABLE AS $$ SELECT CASE WHEN $1[1] = 0 THEN NULL ELSE $1[2] / $1[1] END $$;

DROP AGGREGATE IF EXISTS dbo.tsum(smallint);
DROP AGGREGATE IF EXISTS dbo.tsum(integer);
DROP AGGREGATE IF EXISTS dbo.tsum(bigint);
DROP AGGREGATE IF EXISTS dbo.tsum(numeric);
DROP AGGREGATE IF EXISTS dbo.tsum(double precision);
DROP AGGREGATE IF EXISTS dbo.tsum(real);
CREATE AGGREGATE dbo.tsum(smallint) (SFUNC = dbo.tsum_int2, STYPE = integer);
CREATE AGGREGATE dbo.tsum(integer) (SFUNC = int4pl, STYPE = integer);
CREATE AGGREGATE dbo.tsum(bigint) (SFUNC = int8pl, STYPE = bigint);
CREATE AGGREGATE dbo.tsum(numeric) (SFUNC = numeric_add, STYPE = numeric);
CREATE AGGREGATE dbo.tsum(double precision) (SFUNC = float8pl, STYPE = double precision);
CREATE AGGREGATE dbo.tsum(real) (SFUNC = float4pl, STYPE = real);

DROP AGGREGATE IF EXISTS dbo.tavg(smallint);
DROP AGGREGATE IF EXISTS dbo.tavg(integer);
DROP AGGREGATE IF EXISTS dbo.tavg(bigint);
DROP AGGREGATE IF EXISTS dbo.tavg(numeric);
DROP AGGREGATE IF EXISTS dbo.tavg(double precision);
DROP AGGREGATE IF EXISTS dbo.tavg(real);
CREATE AGGREGATE dbo.tavg(smallint) (SFUNC = dbo.tavg_acc, STYPE = numeric[], FINALFUNC = dbo.tavg_int, INITCOND = '{0,0}');
CREATE AGGREGATE dbo.tavg(integer) (SFUNC = dbo.tavg_acc, STYPE = numeric[], FINALFUNC = dbo.tavg_int, INITCOND = '{0,0}');
CREATE AGGREGATE dbo.tavg(bigint) (SFUNC = dbo.tavg_acc, STYPE = numeric[], FINALFUNC = dbo.tavg_bigint, INITCOND = '{0,0}');
CREATE AGGREGATE dbo.tavg(numeric) (SFUNC = dbo.tavg_acc, STYPE = numeric[], FINALFUNC = dbo.tavg_numeric, INITCOND = '{0,0}');
CREATE AGGREGATE dbo.tavg(double precision) (SFUNC = float8_accum, STYPE = double precision[], FINALFUNC = float8_avg, INITCOND = '{0,0,0}');
CREATE AGGREGATE dbo.tavg(real) (SFUNC = float4_accum, STYPE = double precision[], FINALFUNC = float8_avg, INITCOND = '{0,0,0}');

-- ---- rowversion: bytea NOT NULL columns filled on every INSERT and UPDATE by a BEFORE trigger:
--      CREATE TRIGGER <table>_rowversion BEFORE INSERT OR UPDATE ON dbo.<table>
--          FOR EACH ROW EXECUTE FUNCTION dbo.set_rowversion('<column>');
CREATE SEQUENCE IF NOT EXISTS dbo.rowversion_seq;
CREATE OR REPLACE FUNCTION dbo.set_rowversion() RETURNS trigger
    LANGUAGE plpgsql AS $$
BEGIN
    NEW := jsonb_populate_record(NEW, jsonb_build_object(lower(TG_ARGV[0]), int8send(nextval('dbo.rowversion_seq'))));
    RETURN NEW;
END
$$;

-- ---- identity: after rows were inserted with explicit ids, move the sequence past them (as SQL Server
--      does after SET IDENTITY_INSERT). The stand-in calls it after such INSERTs; loaders may too. ----
CREATE OR REPLACE FUNCTION dbo.sync_identity(tbl text, col text) RETURNS void
    LANGUAGE plpgsql AS $$
DECLARE
    seq text := pg_get_serial_sequence(tbl, col);
    m bigint;
    cur bigint;
    called boolean;
BEGIN
    IF seq IS NULL THEN RETURN; END IF;
    EXECUTE format('SELECT max(%I) FROM %s', col, tbl) INTO m;
    EXECUTE format('SELECT last_value, is_called FROM %s', seq) INTO cur, called;
    IF m IS NOT NULL AND (m > cur OR (m = cur AND NOT called)) THEN
        PERFORM setval(seq, m, true);
    END IF;
END
$$;
