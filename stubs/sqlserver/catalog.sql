-- Stand-in for the SQL Server catalog the program reads (sysobjects, syscolumns, systypes,
-- sp_databases, sp_pkeys, sp_fkeys), made on PostgreSQL's own catalog. Loaded into template1,
-- so every database created afterwards carries it.

-- User tables ('U') and views ('V') of the public schema, less this catalog's own views.
CREATE OR REPLACE VIEW sysobjects AS
SELECT c.relname::varchar AS name, c.oid::int AS id,
       (CASE c.relkind WHEN 'r' THEN 'U' ELSE 'V' END)::varchar AS xtype
FROM pg_class c JOIN pg_namespace n ON n.oid = c.relnamespace
WHERE n.nspname = 'public' AND c.relkind IN ('r', 'v')
  AND c.relname NOT IN ('sysobjects', 'syscolumns', 'systypes');

-- SQL Server type names for the PostgreSQL types; xtype joins syscolumns.xtype.
CREATE OR REPLACE VIEW systypes AS
SELECT t.oid::int AS xtype, m.name::varchar AS name, 0 AS status, m.xusertype AS xusertype
FROM (VALUES ('int4', 'int', 56), ('int2', 'smallint', 52), ('int8', 'bigint', 127),
             ('varchar', 'varchar', 167), ('bpchar', 'char', 175), ('text', 'text', 35),
             ('timestamp', 'datetime', 61), ('date', 'smalldatetime', 58),
             ('numeric', 'decimal', 106), ('money', 'money', 60), ('bool', 'bit', 104),
             ('float8', 'float', 62), ('float4', 'real', 59)) AS m(pgname, name, xusertype)
JOIN pg_type t ON t.typname = m.pgname AND t.typnamespace = 'pg_catalog'::regnamespace;

-- Columns: prec is the length or precision; colstat = 1 marks an identity column.
CREATE OR REPLACE VIEW syscolumns AS
SELECT a.attname::varchar AS name, a.attrelid::int AS id, a.atttypid::int AS xtype,
       (CASE WHEN a.atttypid IN (1043, 1042) AND a.atttypmod > 4 THEN a.atttypmod - 4
             WHEN a.atttypid = 1700 AND a.atttypmod > 4 THEN (a.atttypmod - 4) >> 16
             WHEN a.atttypid = 23 THEN 10 WHEN a.atttypid = 21 THEN 5 WHEN a.atttypid = 20 THEN 19
             WHEN a.atttypid = 1114 THEN 23 WHEN a.atttypid = 1082 THEN 16 WHEN a.atttypid = 16 THEN 1
             WHEN a.atttypid = 701 THEN 53 WHEN a.atttypid = 700 THEN 24 WHEN a.atttypid = 790 THEN 19
             ELSE 0 END)::int AS prec,
       (NOT a.attnotnull)::int AS isnullable,
       (CASE WHEN a.attidentity <> '' OR pg_get_expr(d.adbin, d.adrelid) LIKE 'nextval(%' THEN 1 ELSE 0 END)::int AS colstat,
       a.attnum::int AS colorder
FROM pg_attribute a LEFT JOIN pg_attrdef d ON d.adrelid = a.attrelid AND d.adnum = a.attnum
WHERE a.attnum > 0 AND NOT a.attisdropped;

CREATE OR REPLACE FUNCTION sp_databases()
RETURNS TABLE (database_name varchar, database_size int, remarks varchar) AS $$
    SELECT datname::varchar, (pg_database_size(datname) / 1024)::int, NULL::varchar
    FROM pg_database WHERE NOT datistemplate AND datallowconn ORDER BY datname
$$ LANGUAGE sql STABLE;

CREATE OR REPLACE FUNCTION sp_pkeys(p_table_name varchar)
RETURNS TABLE (table_qualifier varchar, table_owner varchar, table_name varchar,
               column_name varchar, key_seq smallint, pk_name varchar) AS $$
    SELECT current_database()::varchar, 'dbo'::varchar, c.relname::varchar, a.attname::varchar,
           k.ord::smallint, con.conname::varchar
    FROM pg_constraint con
    JOIN pg_class c ON c.oid = con.conrelid AND c.relnamespace = 'public'::regnamespace
    CROSS JOIN LATERAL unnest(con.conkey) WITH ORDINALITY AS k(attnum, ord)
    JOIN pg_attribute a ON a.attrelid = c.oid AND a.attnum = k.attnum
    WHERE con.contype = 'p' AND c.relname = p_table_name
    ORDER BY k.ord
$$ LANGUAGE sql STABLE;

-- Foreign keys that reference the given (primary-key) table, one row per key column.
CREATE OR REPLACE FUNCTION sp_fkeys(p_pktable_name varchar)
RETURNS TABLE (pktable_qualifier varchar, pktable_owner varchar, pktable_name varchar,
               pkcolumn_name varchar, fktable_qualifier varchar, fktable_owner varchar,
               fktable_name varchar, fkcolumn_name varchar, key_seq smallint,
               update_rule smallint, delete_rule smallint, fk_name varchar, pk_name varchar) AS $$
    SELECT current_database()::varchar, 'dbo'::varchar, pc.relname::varchar, pa.attname::varchar,
           current_database()::varchar, 'dbo'::varchar, fc.relname::varchar, fa.attname::varchar,
           k.ord::smallint, 1::smallint, 1::smallint, con.conname::varchar, NULL::varchar
    FROM pg_constraint con
    JOIN pg_class pc ON pc.oid = con.confrelid
    JOIN pg_class fc ON fc.oid = con.conrelid
    CROSS JOIN LATERAL unnest(con.confkey, con.conkey) WITH ORDINALITY AS k(pkatt, fkatt, ord)
    JOIN pg_attribute pa ON pa.attrelid = pc.oid AND pa.attnum = k.pkatt
    JOIN pg_attribute fa ON fa.attrelid = fc.oid AND fa.attnum = k.fkatt
    WHERE con.contype = 'f' AND pc.relname = p_pktable_name
    ORDER BY fc.relname, k.ord
$$ LANGUAGE sql STABLE;
