-- Stand-in for SQL Server: PostgreSQL helpers the T-SQL translation of SqlServerStandIn relies on.
-- Loaded once per company database by prepare.sh (as the superuser; the schemas belong to jkmag).

create schema if not exists dbo authorization jkmag;
create schema if not exists cdn authorization jkmag;
create schema if not exists sys authorization jkmag;

-- string + string, as in T-SQL (NULL + text gives NULL, like textcat)
do $$ begin
  if not exists (select 1 from pg_operator where oprname = '+' and oprleft = 'text'::regtype and oprright = 'text'::regtype) then
    create operator public.+ (leftarg = text, rightarg = text, function = textcat);
  end if;
end $$;

-- T-SQL turns datetime into varchar by itself, e.g. GETDATE() passed to a varchar(50) parameter
do $$ begin
  if not exists (select 1 from pg_cast where castsource = 'timestamp'::regtype and casttarget = 'varchar'::regtype) then
    create cast (timestamp as varchar) with inout as implicit;
  end if;
end $$;

-- sys.objects: user tables (type U) and functions (IF for table functions, FN for scalar ones)
create or replace view sys.objects as
select c.relname::text as name, c.oid::int as object_id, c.relnamespace::int as schema_id,
       'U'::text as type, 'USER_TABLE'::text as type_desc
from pg_class c join pg_namespace n on n.oid = c.relnamespace
where c.relkind in ('r', 'p') and n.nspname in ('dbo', 'cdn')
union all
select p.proname::text, p.oid::int, p.pronamespace::int,
       case when p.proretset then 'IF' else 'FN' end,
       case when p.proretset then 'SQL_INLINE_TABLE_VALUED_FUNCTION' else 'SQL_SCALAR_FUNCTION' end
from pg_proc p join pg_namespace n on n.oid = p.pronamespace
where n.nspname in ('dbo', 'cdn');

-- OBJECT_ID(N'[dbo].[X]'): the id of a table or function, schema dbo when none is given
create or replace function public.object_id(nazwa text) returns int language sql stable as $$
  with n as (select string_to_array(lower(replace(replace(replace(nazwa, '[', ''), ']', ''), '"', '')), '.') as czesci),
       s as (select case when array_length(czesci, 1) > 1 then czesci[array_length(czesci, 1) - 1] else 'dbo' end as schemat,
                    czesci[array_length(czesci, 1)] as obiekt from n)
  select coalesce(
    (select c.oid::int from pg_class c join pg_namespace ns on ns.oid = c.relnamespace, s
      where c.relname = s.obiekt and ns.nspname = s.schemat and c.relkind in ('r', 'p', 'v')),
    (select min(p.oid)::int from pg_proc p join pg_namespace ns on ns.oid = p.pronamespace, s
      where p.proname = s.obiekt and ns.nspname = s.schemat))
$$;

grant usage on schema sys to public;
grant select on sys.objects to public;
