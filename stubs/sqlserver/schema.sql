-- The database of the SQL Server stand-in, in PostgreSQL: the program's tables, what PostgreSQL
-- lacks of T-SQL (isnull, getdate, ident_current, + for text, getFormNo), and the base rows a new
-- user needs: one user who may edit recipes (admin / 123), the SysConfig row and a few customers,
-- materials, colours, products and dyestuffs.

-- Text compares without regard to case, as under SQL Server's default collation: the text columns
-- are citext, and a text parameter compares with them as citext too (citext = text would not).
create extension citext;
create function citext_eq_text(citext, text) returns boolean language sql immutable as 'select $1 = $2::citext';
create operator = (leftarg = citext, rightarg = text, function = citext_eq_text);

create table Customer (CusID serial primary key, CusCode citext not null, CusName citext);
create table Material (Matid serial primary key, MatCode citext not null, MatName citext);
create table ProdColor (ID serial primary key, ProdColor citext not null);
create table Product (ProdID serial primary key, ProdName citext not null);
-- DyeCategory 0 dye, 1 auxiliary; a '*' code is a text line without quantities.
create table Dyestuff (DyeID serial primary key, DyeCode citext not null, DyeName citext not null,
    DyeModel citext, DyeUnits citext, DyeCategory int not null default 0);

create table Recipe (Recid serial primary key, ColorNo citext not null, CusID int not null references Customer,
    MatID int not null references Material, ProdID int, ProdColorID int references ProdColor, RecRemarks citext,
    Temp0 citext, Temp1 citext, Temp2 citext, Time0 citext, Time1 citext, Time2 citext,
    CreateUser citext, ModifyUser citext, ModifyDate timestamp);
create table RecipeDetail (RecDetailID serial primary key, RecID int not null references Recipe, Step int not null,
    RowNo int not null, DyeID int not null references Dyestuff, BasicQyt numeric(18,6), Proportion numeric(18,6), ActualQyt numeric(18,6));

-- FormCategory 1 process sheet, 2 corrective sheet.
create table Process (ProcID serial primary key, FormNo citext not null, FormCategory int not null, ProcFormNo citext,
    ProcDate timestamp, RecID int references Recipe, ColorNo citext, CusID int, MatID int, ProdID int, Weight numeric(18,3),
    Pieces int, Shift citext, MachineNo citext, DyeLotNo citext, Remarks citext,
    Temp0 citext, Temp1 citext, Temp2 citext, Time0 citext, Time1 citext, Time2 citext,
    isNotProportion boolean not null default false, CreateUser citext, ModifyUser citext);
-- Step 0 treatment, 1 and 2 the recipe's steps, 3 other auxiliaries; PrtNo is the print order.
create table ProcessDetail (ProcDetailID serial primary key, ProcID int not null references Process, Step int not null,
    RowNo int, PrtNo numeric(4,1), DyeID int references Dyestuff, DyeCode citext, DyeModel citext, DyeName citext,
    DyeUnits citext, DyeCategory int, BasicQyt numeric(18,6), Proportion numeric(18,6), ActualQyt numeric(18,3));

create table SysConfig (o1 boolean not null default false, AutoPrint boolean not null default false,
    MustProdColor boolean not null default false, MustProdName boolean not null default false,
    CreateFromProcFrm boolean not null default false, CreateBlankCorrFrm boolean not null default false,
    ReportName citext, PageName citext, PageWidth numeric(8,2), PageHeight numeric(8,2), Landscape boolean not null default false);
-- b11: may add, modify and delete recipes.
create table users (UserID serial primary key, UserName citext not null unique, Password citext, b11 boolean not null default false);
create table OperationLog (LogID serial primary key, UserName citext, LogTime timestamp, FormName citext,
    Action citext, Content citext);
create table FormNoSeq (Category citext primary key, Prefix citext not null, LastNo int not null);

create function isnull(anyelement, anyelement) returns anyelement language sql immutable as 'select coalesce($1, $2)';
create function getdate() returns timestamp language sql as 'select localtimestamp(3)::timestamp';
create operator + (leftarg = text, rightarg = text, function = textcat);

-- The last identity value given out for the table.
create function ident_current(tbl text) returns bigint language plpgsql as $$
declare seq text; v bigint;
begin
    select pg_get_serial_sequence(tbl, a.attname) into seq from pg_attribute a
        where a.attrelid = tbl::regclass and a.attnum > 0 and pg_get_serial_sequence(tbl, a.attname) is not null limit 1;
    execute 'select last_value from ' || seq into v;
    return v;
end $$;

-- The next form number of a category: its prefix, the date and a number that never repeats.
create function getFormNo(cat text) returns varchar language plpgsql as $$
declare n int; p varchar;
begin
    update FormNoSeq set LastNo = LastNo + 1 where Category = upper(cat) returning LastNo, Prefix into n, p;
    if not found then
        insert into FormNoSeq values (upper(cat), '', 1) returning LastNo, Prefix into n, p;
    end if;
    return p || to_char(localtimestamp, 'YYMMDD') || lpad(n::text, 4, '0');
end $$;

insert into users (UserName, Password, b11) values ('admin', '123', true);
insert into SysConfig (o1, AutoPrint, MustProdColor, MustProdName, CreateFromProcFrm, CreateBlankCorrFrm, ReportName, PageName, PageWidth, PageHeight, Landscape)
    values (false, false, false, false, false, false, 'Report04.rdlc', 'A4', 21, 29.7, false);
insert into FormNoSeq values ('PROCFRM', 'GY', 0), ('CORRFRM', 'JX', 0);
insert into Customer (CusCode, CusName) values ('C001', '华美纺织'), ('C002', '永丰制衣'), ('C003', '东方布业');
insert into Material (MatCode, MatName) values ('M001', '全棉针织布'), ('M002', '涤纶平纹布'), ('M003', '涤棉混纺布');
insert into ProdColor (ProdColor) values ('大红'), ('藏青'), ('米白'), ('黑色');
insert into Product (ProdName) values ('T恤面料'), ('衬衫面料'), ('运动服面料');
insert into Dyestuff (DyeCode, DyeName, DyeModel, DyeUnits, DyeCategory) values
    ('R01', '活性红', '3BS', '%', 0), ('R02', '活性艳红', 'B-2BF', '%', 0), ('Y01', '活性黄', '3RS', '%', 0),
    ('B01', '活性藏青', 'GG', '%', 0), ('A01', '纯碱', null, 'g/L', 1), ('A02', '元明粉', null, 'g/L', 1),
    ('A03', '匀染剂', 'LE', 'g/L', 1), ('A04', '皂洗剂', null, 'g/L', 1), ('*', '说明', null, null, 0);
