' SQL Server stand-in (not the real SQL Server): the engine's entry points, its PostgreSQL set-up (T-SQL functions,
' casts and operators over citext) and the stored procedures' texts kept in _sys.procs.
Imports System.Collections.Concurrent
Imports Npgsql

''' <summary>
''' Runs T-SQL on PostgreSQL instead of being SQL Server: Configure installs citext-based T-SQL
''' functions, casts, operators and catalog views in the PostgreSQL database, and each SQL Server
''' database is a PostgreSQL schema. Stored procedure texts are kept as rows of the _sys.procs
''' table, keyed by that schema, rather than in a SQL Server catalog.
''' </summary>
Public Class Engine
    Friend Shared DataSource As NpgsqlDataSource
    Private Shared ConnString As String
    Friend Shared ReadOnly Trace As Boolean = Environment.GetEnvironmentVariable("SQLSERVER_TRACE") = "1"
    Friend Shared ReadOnly ColInfo As New ConcurrentDictionary(Of UInteger, Dictionary(Of Short, String()))
    Private Shared ReadOnly Procs As New ConcurrentDictionary(Of String, ProcDef)
    Private Shared ReadOnly Parsed As New ConcurrentDictionary(Of String, List(Of Stmt))

    Public Shared Sub Configure(pgConnectionString As String)
        ConnString = pgConnectionString
        Using c As New NpgsqlConnection(pgConnectionString)
            c.Open()
            Using cmd As New NpgsqlCommand(SetupSql, c)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        DataSource = NpgsqlDataSource.Create(pgConnectionString)
    End Sub

    Public Shared Function OpenSession(database As String) As ISqlSession
        Return New Session(If(String.IsNullOrWhiteSpace(database), "master", database))
    End Function

    Friend Shared Function ParseCached(sql As String) As List(Of Stmt)
        If Parsed.Count > 2000 Then Parsed.Clear()
        Return Parsed.GetOrAdd(sql, Function(x) Parser.Batch(x))
    End Function

    Friend Shared Function GetProc(conn As NpgsqlConnection, schema As String, name As String) As ProcDef
        Dim d As ProcDef = Nothing
        If Procs.TryGetValue(schema & "." & name, d) Then Return d
        Dim text As String
        Using cmd As New NpgsqlCommand("select body from _sys.procs where db = $1 and name = $2", conn)
            cmd.Parameters.Add(New NpgsqlParameter With {.Value = schema})
            cmd.Parameters.Add(New NpgsqlParameter With {.Value = name})
            text = TryCast(cmd.ExecuteScalar(), String)
        End Using
        If text Is Nothing Then Return Nothing
        d = Parser.ParseProc(text)
        d.Schema = schema
        Procs(schema & "." & name) = d
        Return d
    End Function

    Friend Shared Sub ClearProcs()
        Procs.Clear()
    End Sub

    Friend Shared Sub SaveProc(conn As NpgsqlConnection, d As ProcDef)
        Using cmd As New NpgsqlCommand("insert into _sys.procs (db, name, body) values ($1, $2, $3) on conflict (db, name) do update set body = excluded.body", conn)
            cmd.Parameters.Add(New NpgsqlParameter With {.Value = d.Schema})
            cmd.Parameters.Add(New NpgsqlParameter With {.Value = d.Name})
            cmd.Parameters.Add(New NpgsqlParameter With {.Value = d.Text})
            cmd.ExecuteNonQuery()
        End Using
        Procs(d.Schema & "." & d.Name) = d
    End Sub

    Friend Shared Function DropProc(conn As NpgsqlConnection, schema As String, name As String) As Boolean
        Procs.TryRemove(schema & "." & name, Nothing)
        Using cmd As New NpgsqlCommand("delete from _sys.procs where db = $1 and name = $2", conn)
            cmd.Parameters.Add(New NpgsqlParameter With {.Value = schema})
            cmd.Parameters.Add(New NpgsqlParameter With {.Value = name})
            Return cmd.ExecuteNonQuery() > 0
        End Using
    End Function

    ''' <summary>BACKUP DATABASE: a pg_dump of the database's schema, written to the file named.</summary>
    Friend Shared Sub Dump(schema As String, file As String)
        ' SQL Server's BACKUP DATABASE writes a full backup of the database in its own backup
        ' format. Here pg_dump writes only the named PostgreSQL schema, as a plain SQL script. Any
        ' non-zero exit of pg_dump is reported as error 3201, not only a file that cannot be
        ' opened.
        Dim b As New NpgsqlConnectionStringBuilder(ConnString)
        Dim psi As New Diagnostics.ProcessStartInfo("pg_dump") With {.RedirectStandardError = True, .UseShellExecute = False}
        For Each a In {"-h", If(b.Host, "127.0.0.1"), "-p", b.Port.ToString(), "-U", b.Username, "-d", b.Database, "-n", """" & schema & """", "-f", file}
            psi.ArgumentList.Add(a)
        Next
        psi.Environment("PGPASSWORD") = If(b.Password, "")
        Using p = Diagnostics.Process.Start(psi)
            Dim err = p.StandardError.ReadToEnd()
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New TSqlError(3201, $"Cannot open backup device '{file}'. {err.Trim()}")
        End Using
    End Sub

    ''' <summary>
    ''' Unlike SQL Server, isnumeric here accepts only plain decimal or exponent numbers, so '$' or
    ''' '1,000' give 0 where SQL Server gives 1. object_id ignores its second argument, the object
    ''' type, which SQL Server uses as a filter. objectproperty knows only IsUserTable, IsView and
    ''' IsProcedure and gives 0 for any other property, where SQL Server gives NULL for a property
    ''' it does not know.
    ''' </summary>
    Private Const SetupSql As String = "
CREATE EXTENSION IF NOT EXISTS citext;
CREATE SCHEMA IF NOT EXISTS _sys;
CREATE TABLE IF NOT EXISTS _sys.procs(id serial, db text, name text, body text, PRIMARY KEY(db, name));
DO $$ BEGIN CREATE DOMAIN public.tbit AS smallint; EXCEPTION WHEN duplicate_object THEN NULL; END $$;
DO $$ BEGIN CREATE DOMAIN public.ttinyint AS smallint; EXCEPTION WHEN duplicate_object THEN NULL; END $$;
CREATE OR REPLACE FUNCTION public.tsql_ts(citext) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $f$ SELECT CASE WHEN trim($1::text) = '' THEN timestamp '1900-01-01' ELSE trim($1::text)::timestamp END $f$;
CREATE OR REPLACE FUNCTION public.tsql_i4(citext) RETURNS int LANGUAGE sql IMMUTABLE AS $f$ SELECT CASE WHEN trim($1::text) = '' THEN 0 ELSE trim($1::text)::int END $f$;
CREATE OR REPLACE FUNCTION public.tsql_f8(citext) RETURNS float8 LANGUAGE sql IMMUTABLE AS $f$ SELECT CASE WHEN trim($1::text) = '' THEN 0 ELSE trim($1::text)::float8 END $f$;
CREATE OR REPLACE FUNCTION public.tsql_num(citext) RETURNS numeric LANGUAGE sql IMMUTABLE AS $f$ SELECT CASE WHEN trim($1::text) = '' THEN 0 ELSE trim($1::text)::numeric END $f$;
CREATE OR REPLACE FUNCTION public.tsql_i2(citext) RETURNS int2 LANGUAGE sql IMMUTABLE AS $f$ SELECT CASE WHEN trim($1::text) = '' THEN 0 ELSE trim($1::text)::int2 END $f$;
CREATE OR REPLACE FUNCTION public.tsql_i8(citext) RETURNS int8 LANGUAGE sql IMMUTABLE AS $f$ SELECT CASE WHEN trim($1::text) = '' THEN 0 ELSE trim($1::text)::int8 END $f$;
CREATE OR REPLACE FUNCTION public.tsql_dt(citext) RETURNS date LANGUAGE sql IMMUTABLE AS $f$ SELECT tsql_ts($1)::date $f$;
DO $$ BEGIN CREATE CAST (citext AS timestamp) WITH FUNCTION public.tsql_ts(citext) AS IMPLICIT; EXCEPTION WHEN duplicate_object THEN NULL; END $$;
DO $$ BEGIN CREATE CAST (citext AS int4) WITH FUNCTION public.tsql_i4(citext) AS IMPLICIT; EXCEPTION WHEN duplicate_object THEN NULL; END $$;
DO $$ BEGIN CREATE CAST (citext AS float8) WITH FUNCTION public.tsql_f8(citext) AS IMPLICIT; EXCEPTION WHEN duplicate_object THEN NULL; END $$;
DO $$ BEGIN CREATE CAST (citext AS numeric) WITH FUNCTION public.tsql_num(citext) AS IMPLICIT; EXCEPTION WHEN duplicate_object THEN NULL; END $$;
DO $$ BEGIN CREATE CAST (citext AS int2) WITH FUNCTION public.tsql_i2(citext) AS ASSIGNMENT; EXCEPTION WHEN duplicate_object THEN NULL; END $$;
DO $$ BEGIN CREATE CAST (citext AS int8) WITH FUNCTION public.tsql_i8(citext) AS ASSIGNMENT; EXCEPTION WHEN duplicate_object THEN NULL; END $$;
DO $$ BEGIN CREATE CAST (citext AS date) WITH FUNCTION public.tsql_dt(citext) AS ASSIGNMENT; EXCEPTION WHEN duplicate_object THEN NULL; END $$;
DO $$ DECLARE t text; BEGIN FOREACH t IN ARRAY ARRAY['float8', 'numeric', 'int4', 'int8'] LOOP
 EXECUTE format('CREATE OR REPLACE FUNCTION public.tsql_dayts(%s) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $f$ SELECT timestamp ''1900-01-01'' + $1::float8 * interval ''1 day'' $f$', t);
 EXECUTE format('CREATE OR REPLACE FUNCTION public.tsql_tsday%1$s(timestamp) RETURNS %1$s LANGUAGE sql IMMUTABLE AS $f$ SELECT (extract(epoch FROM $1 - timestamp ''1900-01-01'') / 86400)::%1$s $f$', t);
 BEGIN EXECUTE format('CREATE CAST (%s AS timestamp) WITH FUNCTION public.tsql_dayts(%1$s) AS ASSIGNMENT', t); EXCEPTION WHEN duplicate_object THEN NULL; END;
 BEGIN EXECUTE format('CREATE CAST (timestamp AS %1$s) WITH FUNCTION public.tsql_tsday%1$s(timestamp) AS ASSIGNMENT', t); EXCEPTION WHEN duplicate_object THEN NULL; END; END LOOP; END $$;
DO $$ DECLARE t text; BEGIN FOREACH t IN ARRAY ARRAY['int2', 'int4', 'int8', 'float8', 'numeric', 'timestamp', 'date', 'citext', 'text'] LOOP
 EXECUTE format('CREATE OR REPLACE FUNCTION public.tsql_isnull(%1$s, citext) RETURNS %1$s LANGUAGE sql IMMUTABLE AS $f$ SELECT coalesce($1, $2::%1$s) $f$', t); END LOOP; END $$;
CREATE OR REPLACE FUNCTION public.tsql_lit(citext, anyelement) RETURNS anyelement LANGUAGE plpgsql STABLE AS $f$ BEGIN $0 := $1; RETURN $0; END $f$;
CREATE OR REPLACE FUNCTION public.tsql_namecols(regclass) RETURNS void LANGUAGE plpgsql AS $f$ DECLARE r record; BEGIN
 FOR r IN SELECT a.attname, min(d.description) n FROM pg_attribute a JOIN pg_attribute b ON b.attname = a.attname JOIN pg_class c ON c.oid = b.attrelid
  JOIN pg_description d ON d.objoid = b.attrelid AND d.objsubid = b.attnum AND d.classoid = 'pg_class'::regclass
  WHERE a.attrelid = $1 AND a.attnum > 0 AND col_description($1, a.attnum) IS NULL AND c.relnamespace IN (current_schema()::regnamespace, pg_my_temp_schema()) GROUP BY a.attname
 LOOP EXECUTE format('COMMENT ON COLUMN %s.%I IS %L', $1, r.attname, r.n); END LOOP; END $f$;
CREATE OR REPLACE FUNCTION public.tsql_cat(text, text) RETURNS citext LANGUAGE sql IMMUTABLE STRICT AS $f$ SELECT ($1 || $2)::citext $f$;
DO $$ BEGIN CREATE OPERATOR public.+ (LEFTARG = text, RIGHTARG = text, FUNCTION = public.tsql_cat); EXCEPTION WHEN duplicate_function OR duplicate_object THEN NULL; END $$;
CREATE OR REPLACE FUNCTION public.tsql_tsadd(timestamp, float8) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $f$ SELECT $1 + $2 * interval '1 day' $f$;
CREATE OR REPLACE FUNCTION public.tsql_tssub(timestamp, float8) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $f$ SELECT $1 - $2 * interval '1 day' $f$;
DO $$ BEGIN CREATE OPERATOR public.+ (LEFTARG = timestamp, RIGHTARG = float8, FUNCTION = public.tsql_tsadd); EXCEPTION WHEN duplicate_function OR duplicate_object THEN NULL; END $$;
DO $$ BEGIN CREATE OPERATOR public.- (LEFTARG = timestamp, RIGHTARG = float8, FUNCTION = public.tsql_tssub); EXCEPTION WHEN duplicate_function OR duplicate_object THEN NULL; END $$;
CREATE OR REPLACE FUNCTION public.ltrim(citext) RETURNS citext LANGUAGE sql IMMUTABLE AS $f$ SELECT ltrim($1::text)::citext $f$;
CREATE OR REPLACE FUNCTION public.rtrim(citext) RETURNS citext LANGUAGE sql IMMUTABLE AS $f$ SELECT rtrim($1::text)::citext $f$;
CREATE OR REPLACE FUNCTION public.left(citext, int) RETURNS citext LANGUAGE sql IMMUTABLE AS $f$ SELECT left($1::text, $2)::citext $f$;
CREATE OR REPLACE FUNCTION public.right(citext, int) RETURNS citext LANGUAGE sql IMMUTABLE AS $f$ SELECT right($1::text, $2)::citext $f$;
CREATE OR REPLACE FUNCTION public.substring(citext, int, int) RETURNS citext LANGUAGE sql IMMUTABLE AS $f$ SELECT substr($1::text, greatest($2, 1), greatest($3 + least($2 - 1, 0), 0))::citext $f$;
CREATE OR REPLACE FUNCTION public.len(text) RETURNS int LANGUAGE sql IMMUTABLE AS $f$ SELECT length(rtrim($1)) $f$;
CREATE OR REPLACE FUNCTION public.charindex(text, text, int DEFAULT 1) RETURNS int LANGUAGE sql IMMUTABLE AS $f$ SELECT CASE WHEN strpos(lower(substr($2, greatest($3,1))), lower($1)) = 0 THEN 0 ELSE strpos(lower(substr($2, greatest($3,1))), lower($1)) + greatest($3,1) - 1 END $f$;
CREATE OR REPLACE FUNCTION public.space(int) RETURNS citext LANGUAGE sql IMMUTABLE AS $f$ SELECT repeat(' ', $1)::citext $f$;
CREATE OR REPLACE FUNCTION public.replicate(text, int) RETURNS citext LANGUAGE sql IMMUTABLE AS $f$ SELECT repeat($1, $2)::citext $f$;
CREATE OR REPLACE FUNCTION public.round(float8, int, int DEFAULT 0) RETURNS float8 LANGUAGE sql IMMUTABLE AS $f$ SELECT CASE WHEN $3 = 0 THEN round($1::numeric, $2)::float8 ELSE trunc($1::numeric, $2)::float8 END $f$;
CREATE OR REPLACE FUNCTION public.str(float8, int DEFAULT 10, int DEFAULT 0) RETURNS citext LANGUAGE sql IMMUTABLE AS $f$ SELECT CASE WHEN length(s) > $2 THEN repeat('*', $2) ELSE lpad(s, $2) END::citext FROM (SELECT round($1::numeric, least(greatest($3, 0), 16))::text s) x $f$;
CREATE OR REPLACE FUNCTION public.isnumeric(text) RETURNS int LANGUAGE sql IMMUTABLE AS $f$ SELECT CASE WHEN $1 ~ '^\s*[-+]?(\d+\.?\d*|\.\d+)([eE][-+]?\d+)?\s*$' THEN 1 ELSE 0 END $f$;
CREATE OR REPLACE FUNCTION public.getdate() RETURNS timestamp LANGUAGE sql VOLATILE AS $f$ SELECT clock_timestamp()::timestamp(3) $f$;
CREATE OR REPLACE FUNCTION public.dateadd(text, float8, timestamp) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $f$
 SELECT CASE lower($1) WHEN 'year' THEN $3 + make_interval(years => trunc($2)::int) WHEN 'quarter' THEN $3 + make_interval(months => 3 * trunc($2)::int)
  WHEN 'month' THEN $3 + make_interval(months => trunc($2)::int) WHEN 'week' THEN $3 + make_interval(days => 7 * trunc($2)::int)
  WHEN 'hour' THEN $3 + trunc($2) * interval '1 hour' WHEN 'minute' THEN $3 + trunc($2) * interval '1 minute' WHEN 'second' THEN $3 + trunc($2) * interval '1 second'
  WHEN 'millisecond' THEN $3 + trunc($2) * interval '1 millisecond' ELSE $3 + make_interval(days => trunc($2)::int) END $f$;
CREATE OR REPLACE FUNCTION public.datediff(text, timestamp, timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS $f$
 SELECT CASE lower($1) WHEN 'year' THEN extract(year FROM $3) - extract(year FROM $2)
  WHEN 'quarter' THEN (extract(year FROM $3) - extract(year FROM $2)) * 4 + extract(quarter FROM $3) - extract(quarter FROM $2)
  WHEN 'month' THEN (extract(year FROM $3) - extract(year FROM $2)) * 12 + extract(month FROM $3) - extract(month FROM $2)
  WHEN 'week' THEN (($3::date - extract(dow FROM $3)::int) - ($2::date - extract(dow FROM $2)::int)) / 7
  WHEN 'hour' THEN (extract(epoch FROM date_trunc('hour', $3)) - extract(epoch FROM date_trunc('hour', $2))) / 3600
  WHEN 'minute' THEN (extract(epoch FROM date_trunc('minute', $3)) - extract(epoch FROM date_trunc('minute', $2))) / 60
  WHEN 'second' THEN extract(epoch FROM date_trunc('second', $3)) - extract(epoch FROM date_trunc('second', $2))
  WHEN 'millisecond' THEN trunc(extract(epoch FROM $3 - $2) * 1000)
  ELSE $3::date - $2::date END::int $f$;
CREATE OR REPLACE FUNCTION public.datepart(text, timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS $f$
 SELECT CASE lower($1) WHEN 'weekday' THEN extract(dow FROM $2) + 1 WHEN 'dayofyear' THEN extract(doy FROM $2) WHEN 'week' THEN (extract(doy FROM $2)::int + extract(dow FROM date_trunc('year', $2))::int - 1) / 7 + 1
  WHEN 'millisecond' THEN trunc(extract(milliseconds FROM $2))::int % 1000 WHEN 'second' THEN trunc(extract(second FROM $2)) ELSE date_part(lower($1), $2) END::int $f$;
CREATE OR REPLACE FUNCTION public.datename(text, timestamp) RETURNS citext LANGUAGE sql IMMUTABLE AS $f$
 SELECT CASE lower($1) WHEN 'month' THEN to_char($2, 'FMMonth') WHEN 'weekday' THEN to_char($2, 'FMDay') ELSE datepart($1, $2)::text END::citext $f$;
CREATE OR REPLACE FUNCTION public.day(timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS $f$ SELECT extract(day FROM $1)::int $f$;
CREATE OR REPLACE FUNCTION public.month(timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS $f$ SELECT extract(month FROM $1)::int $f$;
CREATE OR REPLACE FUNCTION public.year(timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS $f$ SELECT extract(year FROM $1)::int $f$;
CREATE OR REPLACE FUNCTION public.tsql_str(timestamp, int, int) RETURNS citext LANGUAGE sql IMMUTABLE AS $f$
 SELECT left(to_char($1, CASE $2 WHEN 1 THEN 'MM/DD/YY' WHEN 101 THEN 'MM/DD/YYYY' WHEN 2 THEN 'YY.MM.DD' WHEN 102 THEN 'YYYY.MM.DD' WHEN 3 THEN 'DD/MM/YY' WHEN 103 THEN 'DD/MM/YYYY'
  WHEN 4 THEN 'DD.MM.YY' WHEN 104 THEN 'DD.MM.YYYY' WHEN 5 THEN 'DD-MM-YY' WHEN 105 THEN 'DD-MM-YYYY' WHEN 6 THEN 'DD Mon YY' WHEN 106 THEN 'DD Mon YYYY'
  WHEN 7 THEN 'Mon DD, YY' WHEN 107 THEN 'Mon DD, YYYY' WHEN 8 THEN 'HH24:MI:SS' WHEN 108 THEN 'HH24:MI:SS' WHEN 10 THEN 'MM-DD-YY' WHEN 110 THEN 'MM-DD-YYYY'
  WHEN 11 THEN 'YY/MM/DD' WHEN 111 THEN 'YYYY/MM/DD' WHEN 12 THEN 'YYMMDD' WHEN 112 THEN 'YYYYMMDD' WHEN 13 THEN 'DD Mon YYYY HH24:MI:SS:MS' WHEN 113 THEN 'DD Mon YYYY HH24:MI:SS:MS'
  WHEN 114 THEN 'HH24:MI:SS:MS' WHEN 20 THEN 'YYYY-MM-DD HH24:MI:SS' WHEN 120 THEN 'YYYY-MM-DD HH24:MI:SS' WHEN 21 THEN 'YYYY-MM-DD HH24:MI:SS.MS' WHEN 121 THEN 'YYYY-MM-DD HH24:MI:SS.MS'
  WHEN 23 THEN 'YYYY-MM-DD' WHEN 126 THEN 'YYYY-MM-DD""T""HH24:MI:SS.MS' WHEN 9 THEN 'Mon DD YYYY HH12:MI:SS:MSAM' WHEN 109 THEN 'Mon DD YYYY HH12:MI:SS:MSAM'
  ELSE 'Mon DD YYYY HH12:MIAM' END), CASE WHEN $3 < 0 THEN 100000 ELSE $3 END)::citext $f$;
CREATE OR REPLACE FUNCTION public.tsql_str(text, int, int) RETURNS citext LANGUAGE sql IMMUTABLE AS $f$ SELECT left($1, CASE WHEN $3 < 0 THEN 100000 ELSE $3 END)::citext $f$;
CREATE OR REPLACE FUNCTION public.tsql_str(float8, int, int) RETURNS citext LANGUAGE sql IMMUTABLE AS $f$ SELECT left($1::text, CASE WHEN $3 < 0 THEN 100000 ELSE $3 END)::citext $f$;
CREATE OR REPLACE FUNCTION public.tsql_str(numeric, int, int) RETURNS citext LANGUAGE sql IMMUTABLE AS $f$ SELECT left($1::text, CASE WHEN $3 < 0 THEN 100000 ELSE $3 END)::citext $f$;
CREATE OR REPLACE FUNCTION public.tsql_str(int8, int, int) RETURNS citext LANGUAGE sql IMMUTABLE AS $f$ SELECT left($1::text, CASE WHEN $3 < 0 THEN 100000 ELSE $3 END)::citext $f$;
CREATE OR REPLACE FUNCTION public.tsql_todate(timestamp, int) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $f$ SELECT $1 $f$;
CREATE OR REPLACE FUNCTION public.tsql_todate(text, int) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $f$
 SELECT CASE WHEN trim($1) = '' THEN timestamp '1900-01-01' WHEN $2 IN (3, 103, 4, 104, 5, 105) THEN to_timestamp(trim($1), 'DD/MM/YYYY HH24:MI:SS')::timestamp
  WHEN $2 IN (6, 106, 13, 113) THEN to_timestamp(trim($1), 'DD Mon YYYY HH24:MI:SS')::timestamp WHEN $2 IN (1, 101, 10, 110) THEN to_timestamp(trim($1), 'MM/DD/YYYY HH24:MI:SS')::timestamp
  ELSE trim($1)::timestamp END $f$;
CREATE OR REPLACE FUNCTION public.lastid() RETURNS numeric LANGUAGE plpgsql VOLATILE AS $f$ BEGIN RETURN lastval(); EXCEPTION WHEN others THEN RETURN NULL; END $f$;
CREATE OR REPLACE FUNCTION public.object_id(text, text DEFAULT NULL) RETURNS int LANGUAGE plpgsql STABLE AS $f$
DECLARE p text[] := string_to_array(lower(replace(replace($1, '[', ''), ']', '')), '.'); s text := current_schema(); n text; r int;
BEGIN
 n := p[array_length(p, 1)];
 IF array_length(p, 1) = 3 AND p[1] <> '' THEN s := p[1]; END IF;
 IF left(n, 1) = '#' THEN RETURN (SELECT c.oid::int FROM pg_class c WHERE c.relname = n AND c.relnamespace = pg_my_temp_schema()); END IF;
 r := (SELECT c.oid::int FROM pg_class c JOIN pg_namespace ns ON ns.oid = c.relnamespace WHERE ns.nspname = s AND c.relname = n AND c.relkind IN ('r', 'v', 'p'));
 RETURN coalesce(r, (SELECT 1000000000 + id FROM _sys.procs WHERE db = s AND name = n));
END $f$;
CREATE OR REPLACE FUNCTION public.objectproperty(int, text) RETURNS int LANGUAGE sql STABLE AS $f$
 SELECT CASE lower($2) WHEN 'isusertable' THEN (SELECT count(*) FROM pg_class WHERE oid = $1::oid AND relkind IN ('r', 'p'))
  WHEN 'isview' THEN (SELECT count(*) FROM pg_class WHERE oid = $1::oid AND relkind = 'v')
  WHEN 'isprocedure' THEN (SELECT count(*) FROM _sys.procs WHERE 1000000000 + id = $1) ELSE 0 END::int $f$;
CREATE OR REPLACE VIEW public.sysobjects AS
 SELECT c.oid::int AS id, c.relname::citext AS name, (CASE c.relkind WHEN 'v' THEN 'V' ELSE 'U' END)::citext AS xtype, (CASE c.relkind WHEN 'v' THEN 'V' ELSE 'U' END)::citext AS type, 1 AS uid
 FROM pg_class c WHERE c.relnamespace = current_schema()::regnamespace AND c.relkind IN ('r', 'v', 'p')
 UNION ALL SELECT 1000000000 + id, name::citext, 'P'::citext, 'P'::citext, 1 FROM _sys.procs WHERE db = current_schema();
CREATE OR REPLACE VIEW public.syscolumns AS
 SELECT a.attrelid::int AS id, a.attname::citext AS name, a.attnum::int AS colid FROM pg_attribute a JOIN pg_class c ON c.oid = a.attrelid
 WHERE c.relnamespace IN (current_schema()::regnamespace, pg_my_temp_schema()) AND a.attnum > 0 AND NOT a.attisdropped;
CREATE SCHEMA IF NOT EXISTS sys;
CREATE OR REPLACE VIEW sys.objects AS SELECT id AS object_id, name, xtype AS type FROM public.sysobjects;
CREATE OR REPLACE VIEW sys.tables AS SELECT id AS object_id, name FROM public.sysobjects WHERE xtype = 'U';
CREATE OR REPLACE VIEW sys.procedures AS SELECT id AS object_id, name FROM public.sysobjects WHERE xtype = 'P';
CREATE OR REPLACE VIEW sys.columns AS SELECT id AS object_id, name, colid AS column_id FROM public.syscolumns;
CREATE OR REPLACE VIEW public.sysfiles AS SELECT 2::int2 AS fileid, 0::int2 AS groupid, 128 AS size, (current_schema() || '_log')::citext AS name, ''::citext AS filename;
"
End Class
