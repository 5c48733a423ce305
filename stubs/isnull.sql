-- Stand-in part: the one T-SQL function that the screen's SQL needs, for the PostgreSQL stand-in.
create or replace function isnull(numeric, numeric) returns numeric as $$
    select coalesce($1, $2)
$$ language sql immutable;
