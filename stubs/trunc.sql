-- Stand-in for Oracle's TRUNC(date), which the page's SQL calls and PostgreSQL lacks for timestamps:
-- it drops the time of day.
CREATE FUNCTION TRUNC(TIMESTAMP) RETURNS DATE AS 'SELECT $1::DATE' LANGUAGE SQL IMMUTABLE;
