-- SQL Server stand-in (not the real server): the parts of T-SQL that PostgreSQL can carry itself,
-- as functions and operators. start.sh loads this file into the program's database before db/schema.sql.
-- The rest (TOP, CONVERT, CAST types, [brackets], dbo., N'', delete without FROM, @parameters) is
-- rewritten by Translator.vb.

-- SQL Server's default collation compares text without case: db/schema.sql keeps text in citext.
CREATE EXTENSION IF NOT EXISTS citext;

-- 'a' + 'b': + on strings concatenates (NULL + 'x' is NULL, as with CONCAT_NULL_YIELDS_NULL ON).
CREATE OPERATOR + (LEFTARG = text, RIGHTARG = text, FUNCTION = textcat);

-- CodProveedor + 1, CodProducto + 0: a string next to an integer is read as an integer.
CREATE FUNCTION tsql_text_plus_int(text, integer) RETURNS integer
    LANGUAGE sql IMMUTABLE STRICT AS 'SELECT $1::integer + $2';
CREATE OPERATOR + (LEFTARG = text, RIGHTARG = integer, FUNCTION = tsql_text_plus_int);
CREATE FUNCTION tsql_int_plus_text(integer, text) RETURNS integer
    LANGUAGE sql IMMUTABLE STRICT AS 'SELECT $1 + $2::integer';
CREATE OPERATOR + (LEFTARG = integer, RIGHTARG = text, FUNCTION = tsql_int_plus_text);

-- ISNULL(x, y): y where x is NULL.
CREATE FUNCTION isnull(anycompatible, anycompatible) RETURNS anycompatible
    LANGUAGE sql IMMUTABLE AS 'SELECT coalesce($1, $2)';

-- getdate(): the current local date and time, to the millisecond as SQL Server's datetime.
CREATE FUNCTION getdate() RETURNS timestamp LANGUAGE sql STABLE AS 'SELECT localtimestamp(3)';

-- CONVERT(DATETIME, x, style), as Translator.vb writes it: tsql_datetime(x, style).
-- Style 103 (and 3) reads dd/mm/yyyy [hh:mi[:ss]]; any other text goes to PostgreSQL's own reading
-- (DateStyle ISO, MDY, as SQL Server's us_english). A value that already is a date is kept.
CREATE FUNCTION tsql_datetime(v text, style integer) RETURNS timestamp LANGUAGE plpgsql STABLE AS $$
DECLARE
    m text[];
BEGIN
    IF style IN (3, 103) THEN
        m := regexp_match(v, '^\s*(\d{1,2})[/.-](\d{1,2})[/.-](\d{2}|\d{4})\s*(.*)$');
        IF m IS NOT NULL THEN
            IF length(m[3]) = 2 THEN  -- two-digit years: 00-49 are 20xx, as SQL Server's cutoff
                m[3] := CASE WHEN m[3]::integer < 50 THEN '20' ELSE '19' END || m[3];
            END IF;
            RETURN (m[3] || '-' || m[2] || '-' || m[1] || ' ' || coalesce(nullif(m[4], ''), '00:00'))::timestamp;
        END IF;
    END IF;
    RETURN v::timestamp;
END $$;
CREATE FUNCTION tsql_datetime(v timestamp, style integer) RETURNS timestamp
    LANGUAGE sql IMMUTABLE AS 'SELECT $1';

-- Monto = 0 on a money column: SQL Server turns the integer into money.
CREATE FUNCTION tsql_money_eq_int(money, integer) RETURNS boolean
    LANGUAGE sql IMMUTABLE STRICT AS 'SELECT $1 = $2::numeric::money';
CREATE OPERATOR = (LEFTARG = money, RIGHTARG = integer, FUNCTION = tsql_money_eq_int);
