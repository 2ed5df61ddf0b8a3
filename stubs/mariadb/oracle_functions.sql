-- Part of the Oracle stand-in: Oracle's built-in functions that MariaDB lacks, as stored functions
-- in each database (stubs/mariadb/start.sh loads them before the schema). The ODP.NET stand-in
-- (SqlTranslator.cs) sends TO_CHAR as ora_to_char and pads the optional arguments with NULL.

-- TO_CHAR(value [, format [, 'NLS_CALENDAR=''THAI BUDDHA''']]) for dates and numbers; the Thai
-- Buddhist calendar counts years from 543 BC.
CREATE OR REPLACE FUNCTION ora_to_char(v CLOB, fmt VARCHAR2, nls VARCHAR2) RETURN CLOB
DETERMINISTIC AS
  d DATETIME(6);
  f VARCHAR2(200) := fmt;
  u VARCHAR2(200);
  r VARCHAR2(400) := '';
  t VARCHAR2(20);
  i INT := 1;
  n INT;
  yr INT;
  fm INT := 0;
BEGIN
  IF v IS NULL OR f IS NULL THEN
    RETURN v;
  END IF;
  IF NOT (v REGEXP '^[0-9]{4}-[0-9]{2}-[0-9]{2}') THEN
    RETURN ora_number_char(v, f);
  END IF;
  d := CAST(v AS DATETIME(6));
  yr := YEAR(d) + CASE WHEN UPPER(nls) LIKE '%THAI BUDDHA%' THEN 543 ELSE 0 END;
  u := UPPER(f);
  WHILE i <= LENGTH(f) LOOP
    n := 1;
    IF SUBSTR(f, i, 1) = '"' THEN
      n := INSTR(SUBSTR(f, i + 1), '"') + 1;
      IF n = 1 THEN n := LENGTH(f) - i + 1; END IF;
      t := NULL;
      r := r || REPLACE(SUBSTR(f, i + 1, n - 1), '"', '');
    ELSIF SUBSTR(u, i, 2) = 'FM' THEN n := 2; fm := 1 - fm; t := '';
    ELSIF SUBSTR(u, i, 4) IN ('YYYY', 'RRRR') THEN n := 4; t := LPAD(yr, 4, '0');
    ELSIF SUBSTR(u, i, 3) = 'YYY' THEN n := 3; t := LPAD(MOD(yr, 1000), 3, '0');
    ELSIF SUBSTR(u, i, 2) IN ('YY', 'RR') THEN n := 2; t := LPAD(MOD(yr, 100), 2, '0');
    ELSIF SUBSTR(u, i, 5) = 'MONTH' THEN n := 5; t := MONTHNAME(d);
      IF fm = 0 THEN t := RPAD(t, 9, ' '); END IF;
    ELSIF SUBSTR(u, i, 3) = 'MON' THEN n := 3; t := DATE_FORMAT(d, '%b');
    ELSIF SUBSTR(u, i, 2) = 'MM' THEN n := 2; t := DATE_FORMAT(d, '%m');
    ELSIF SUBSTR(u, i, 3) = 'DDD' THEN n := 3; t := DATE_FORMAT(d, '%j');
    ELSIF SUBSTR(u, i, 3) = 'DAY' THEN n := 3; t := DAYNAME(d);
      IF fm = 0 THEN t := RPAD(t, 9, ' '); END IF;
    ELSIF SUBSTR(u, i, 2) = 'DD' THEN n := 2; t := DATE_FORMAT(d, '%d');
    ELSIF SUBSTR(u, i, 2) = 'DY' THEN n := 2; t := DATE_FORMAT(d, '%a');
    ELSIF SUBSTR(u, i, 1) = 'D' THEN t := DAYOFWEEK(d);
    ELSIF SUBSTR(u, i, 4) = 'HH24' THEN n := 4; t := DATE_FORMAT(d, '%H');
    ELSIF SUBSTR(u, i, 4) = 'HH12' THEN n := 4; t := DATE_FORMAT(d, '%h');
    ELSIF SUBSTR(u, i, 2) = 'HH' THEN n := 2; t := DATE_FORMAT(d, '%h');
    ELSIF SUBSTR(u, i, 2) = 'MI' THEN n := 2; t := DATE_FORMAT(d, '%i');
    ELSIF SUBSTR(u, i, 5) = 'SSSSS' THEN n := 5; t := TIME_TO_SEC(d);
    ELSIF SUBSTR(u, i, 2) = 'SS' THEN n := 2; t := DATE_FORMAT(d, '%S');
    ELSIF SUBSTR(u, i, 2) = 'FF' THEN
      n := CASE WHEN SUBSTR(u, i + 2, 1) BETWEEN '1' AND '9' THEN 3 ELSE 2 END;
      t := SUBSTR(DATE_FORMAT(d, '%f'), 1, CASE WHEN n = 3 THEN SUBSTR(u, i + 2, 1) ELSE 6 END);
    ELSIF SUBSTR(u, i, 2) IN ('AM', 'PM') THEN n := 2; t := DATE_FORMAT(d, '%p');
    ELSE t := SUBSTR(f, i, 1);
    END IF;
    IF t IS NOT NULL THEN
      -- Names follow the case of the format: MONTH, Month, month.
      IF SUBSTR(u, i, 1) IN ('M', 'D', 'A', 'P') AND n > 1 AND NOT (t REGEXP '^[0-9]+$') THEN
        IF SUBSTR(f, i, 2) = UPPER(SUBSTR(f, i, 2)) THEN t := UPPER(t);
        ELSIF SUBSTR(f, i, 1) = LOWER(SUBSTR(f, i, 1)) THEN t := LOWER(t);
        END IF;
      END IF;
      IF fm = 1 AND t REGEXP '^[0-9]+$' AND SUBSTR(u, i, 1) <> 'Y' THEN t := TRIM(LEADING '0' FROM t);
        IF t IS NULL THEN t := '0'; END IF;
      END IF;
      r := r || t;
    END IF;
    i := i + n;
  END LOOP;
  RETURN r;
END;
/

-- TO_CHAR(number, format) for masks of 0, 9, comma and point, FM and a leading sign place.
CREATE OR REPLACE FUNCTION ora_number_char(v VARCHAR2, fmt VARCHAR2) RETURN VARCHAR2
DETERMINISTIC AS
  f VARCHAR2(100) := UPPER(REPLACE(fmt, 'FM', ''));
  x DECIMAL(38, 10) := CAST(v AS DECIMAL(38, 10));
  ip VARCHAR2(100);
  dp VARCHAR2(100) := '';
  scale INT := 0;
  intmask VARCHAR2(100);
  r VARCHAR2(100) := '';
  j INT;
  c VARCHAR2(1);
  lead0 INT;
BEGIN
  IF INSTR(f, '.') > 0 THEN
    scale := LENGTH(f) - INSTR(f, '.');
    intmask := SUBSTR(f, 1, INSTR(f, '.') - 1);
  ELSE
    intmask := f;
  END IF;
  ip := TRUNCATE(ABS(ROUND(x, scale)), 0);
  IF scale > 0 THEN
    dp := '.' || SUBSTR(CAST(ROUND(ABS(x) - TRUNCATE(ABS(x), 0), scale) AS VARCHAR(60)), 3, scale);
    dp := RPAD(dp, scale + 1, '0');
  END IF;
  IF ip = '0' AND INSTR(intmask, '0') = 0 AND scale > 0 THEN ip := ''; END IF;
  lead0 := INSTR(intmask, '0');
  j := LENGTH(intmask);
  WHILE j >= 1 LOOP
    c := SUBSTR(intmask, j, 1);
    IF c IN ('0', '9') THEN
      IF LENGTH(ip) > 0 THEN r := SUBSTR(ip, -1) || r; ip := SUBSTR(ip, 1, LENGTH(ip) - 1);
      ELSIF lead0 > 0 AND j >= lead0 THEN r := '0' || r;
      ELSE r := ' ' || r;
      END IF;
    ELSIF c = ',' THEN
      IF LENGTH(ip) > 0 OR (lead0 > 0 AND j > lead0) THEN r := ',' || r; ELSE r := ' ' || r; END IF;
    ELSE r := c || r;
    END IF;
    j := j - 1;
  END LOOP;
  IF LENGTH(ip) > 0 THEN RETURN RPAD('#', LENGTH(f) + 1, '#'); END IF;
  r := CASE WHEN x < 0 THEN '-' ELSE ' ' END || r || dp;
  IF INSTR(UPPER(fmt), 'FM') > 0 THEN r := TRIM(r); END IF;
  RETURN r;
END;
/

-- TO_DATE(text [, format [, nls]]) and TO_TIMESTAMP: the format's elements as STR_TO_DATE reads them.
CREATE OR REPLACE FUNCTION to_date(v VARCHAR2, fmt VARCHAR2, nls VARCHAR2) RETURN DATETIME(6)
DETERMINISTIC AS
  f VARCHAR2(200) := UPPER(NVL(fmt, 'DD-MON-RR'));
  d DATETIME(6);
BEGIN
  IF v IS NULL THEN RETURN NULL; END IF;
  f := REPLACE(REPLACE(REPLACE(REPLACE(f, 'HH24', '%H'), 'HH12', '%h'), 'HH', '%h'), 'MI', '%i');
  f := REPLACE(REPLACE(REPLACE(REPLACE(f, 'YYYY', '%Y'), 'RRRR', '%Y'), 'YY', '%y'), 'RR', '%y');
  f := REPLACE(REPLACE(REPLACE(REPLACE(f, 'MONTH', '%M'), 'MON', '%b'), 'MM', '%m'), 'DD', '%d');
  f := REPLACE(REPLACE(REPLACE(REPLACE(f, 'SS', '%s'), 'FF', '%f'), 'AM', '%p'), 'PM', '%p');
  d := STR_TO_DATE(v, f);
  IF d IS NULL THEN
    -- As Oracle does, let the format's punctuation go unmatched ('HH24:MI:SS' reads '000000').
    d := STR_TO_DATE(REGEXP_REPLACE(v, '[^0-9A-Za-z]', ''), REGEXP_REPLACE(f, '[^%0-9A-Za-z]', ''));
  END IF;
  IF UPPER(nls) LIKE '%THAI BUDDHA%' THEN d := d - INTERVAL 543 YEAR; END IF;
  RETURN d;
END;
/

CREATE OR REPLACE FUNCTION to_number(v VARCHAR2) RETURN DOUBLE
DETERMINISTIC AS
BEGIN
  RETURN CAST(TRIM(v) AS DOUBLE);
END;
/

-- NLSSORT(text, 'NLS_SORT=THAI_DICTIONARY'): a key that sorts as the Thai dictionary does.
CREATE OR REPLACE FUNCTION nlssort(v VARCHAR2) RETURN VARBINARY(4000)
DETERMINISTIC AS
BEGIN
  RETURN WEIGHT_STRING(CONVERT(v USING utf8mb4) COLLATE utf8mb4_thai_520_w2);
END;
/

-- NEXT_DAY(date, weekday number 1 = Sunday): the first such day after the date.
CREATE OR REPLACE FUNCTION next_day(d DATETIME, wd INT) RETURN DATETIME
DETERMINISTIC AS
BEGIN
  RETURN d + INTERVAL (MOD(wd - DAYOFWEEK(d) + 6, 7) + 1) DAY;
END;
/

-- REGEXP_SUBSTR(text, pattern, position, occurrence).
CREATE OR REPLACE FUNCTION ora_regexp_substr(v CLOB, p VARCHAR2, pos INT, occ INT) RETURN CLOB
DETERMINISTIC AS
  r CLOB := SUBSTR(v, pos);
  m CLOB;
  k INT := 1;
BEGIN
  LOOP
    m := REGEXP_SUBSTR(r, p);
    IF m IS NULL OR k >= occ THEN RETURN m; END IF;
    r := SUBSTR(r, REGEXP_INSTR(r, p) + GREATEST(LENGTH(m), 1));
    k := k + 1;
  END LOOP;
END;
/

-- UNISTR('\001F'): the text with each \XXXX turned into that character.
CREATE OR REPLACE FUNCTION unistr(v VARCHAR2) RETURN VARCHAR2
DETERMINISTIC AS
  r VARCHAR2(4000) := '';
  i INT := 1;
BEGIN
  WHILE i <= LENGTH(v) LOOP
    IF SUBSTR(v, i, 1) = CHR(92) AND SUBSTR(v, i + 1, 4) REGEXP '^[0-9A-Fa-f]{4}$' THEN
      r := r || CONVERT(CONVERT(UNHEX(LPAD(SUBSTR(v, i + 1, 4), 8, '0')) USING utf32) USING utf8mb4);
      i := i + 5;
    ELSE
      r := r || SUBSTR(v, i, 1);
      i := i + 1;
    END IF;
  END LOOP;
  RETURN r;
END;
/


-- Oracle's data dictionary view of the columns of the user's tables, as some screens read it.
CREATE OR REPLACE VIEW user_tab_columns AS
SELECT UPPER(table_name) AS table_name, UPPER(column_name) AS column_name,
       CASE data_type WHEN 'double' THEN 'NUMBER' WHEN 'decimal' THEN 'NUMBER' WHEN 'varchar' THEN 'VARCHAR2'
            WHEN 'datetime' THEN 'DATE' WHEN 'longtext' THEN 'CLOB' ELSE UPPER(data_type) END AS data_type,
       CASE WHEN data_type = 'decimal' THEN numeric_precision END AS data_precision,
       CASE WHEN data_type = 'decimal' THEN numeric_scale END AS data_scale,
       CASE WHEN data_type = 'varchar' THEN character_maximum_length ELSE 0 END AS char_length
FROM information_schema.columns WHERE table_schema = DATABASE()
/

-- TRUNC(date [, format]): the date cut to its day, week (D, from Sunday), month or year.
CREATE OR REPLACE FUNCTION ora_trunc_date(d DATETIME, fmt VARCHAR2) RETURN DATETIME
DETERMINISTIC AS
  f VARCHAR2(10) := UPPER(NVL(fmt, 'DD'));
BEGIN
  IF f IN ('D', 'DY', 'DAY') THEN RETURN CAST(d AS DATE) - INTERVAL (DAYOFWEEK(d) - 1) DAY;
  ELSIF f IN ('MM', 'MON', 'MONTH') THEN RETURN CAST(DATE_FORMAT(d, '%Y-%m-01') AS DATE);
  ELSIF f IN ('Y', 'YY', 'YYYY', 'YEAR') THEN RETURN CAST(DATE_FORMAT(d, '%Y-01-01') AS DATE);
  END IF;
  RETURN CAST(d AS DATE);
END;
/
