-- H0239MT (発注伝票入力) schema: order-slip lines and the masters the program reads.

-- nvl() of the given SQL
create or replace function nvl(anycompatible, anycompatible) returns anycompatible
    language sql immutable as 'select coalesce($1, $2)';

create sequence HACYU_SEQ;

-- order-slip lines; DELDATE <> 0 marks a deleted slip
create table HACYU (
    KAISYA      integer       not null,
    KUBN        integer       not null,   -- 1:発注
    S_DATE      integer       not null,   -- yyyyMMdd
    TENPO       integer       not null,
    SIIRE       integer       not null,
    DENP        integer       not null,
    LINE        integer       not null,
    BUMON       integer       not null default 0,
    TAXKUBN     integer       not null default 0,
    SIRTAX      integer       not null default 0,
    HINBAN      varchar(20)   not null default '',
    NAME        varchar(40)   not null default '',
    COLONAME    varchar(40)   not null default '',
    SIZENAME    varchar(40)   not null default '',
    KISETU      integer       not null default 0,
    KOSU        numeric(9,2)  not null default 0,
    UKIN        numeric(11,2) not null default 0,
    UKINS       numeric(11,2) not null default 0,
    DKIN        numeric(11,2) not null default 0,
    DKINS       numeric(11,2) not null default 0,
    GENKA       integer       not null default 0,
    NDATE       integer       not null default 0,
    SIENDDATE   integer       not null default 0,
    MEMO1       varchar(100)  not null default '',
    MAKER       integer       not null default 0,
    TANTO       bigint        not null default 0,
    HAKUBN      integer       not null default 0,
    HAHOU       integer       not null default 0,
    JAN_FLAG    integer       not null default 0,
    TAG_FLAG    integer       not null default 0,
    HINBAN_FLAG integer       not null default 0,
    DELDATE     integer       not null default 0,
    KOSTIME     timestamp     not null default now(),
    TNMTNO      integer       not null default 0,
    PGMID       varchar(10)   not null default ''
);
create index HACYU_KEY on HACYU (KAISYA, KUBN, S_DATE, TENPO, SIIRE, DENP);
create index HACYU_HINBAN on HACYU (KAISYA, HINBAN, SIIRE);

create table TANTO (                      -- staff
    KAISYA integer not null, CD bigint not null, NM varchar(40) not null,
    PASSWORD integer not null default 0,  -- 0: none
    TLEVEL integer not null default 1,
    primary key (KAISYA, CD));

create table TENPO (                      -- store
    KAISYA integer not null, CD integer not null, NM varchar(40) not null,
    primary key (KAISYA, CD));

create table SIIRE (                      -- brand
    KAISYA integer not null, CD integer not null, NM varchar(40) not null,
    BUBIK numeric(5,2) not null default 0,  -- rate (%)
    primary key (KAISYA, CD));

create table BUMON (                      -- department
    KAISYA integer not null, CD integer not null, NM varchar(40) not null,
    TAXNO integer not null default 1,     -- TAXMF.CD
    SIRTAX integer not null default 0,    -- 0:外税 1:内税 2:非課税
    primary key (KAISYA, CD));

create table TAXMF (                      -- tax rates
    KAISYA integer not null, CD integer not null,
    RITU1 numeric(5,2) not null,          -- before ZDATE
    RITU2 numeric(5,2) not null,          -- from ZDATE
    ZDATE integer not null default 0,     -- yyyyMMdd, 0: no switch
    primary key (KAISYA, CD));

create table SONOTA (                     -- other names; KBN 3: season
    KAISYA integer not null, KBN integer not null, CD integer not null, NM varchar(40) not null,
    primary key (KAISYA, KBN, CD));
