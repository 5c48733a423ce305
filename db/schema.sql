-- Tables and columns that the WMS Stock Summary screen reads. Plain DDL for SQL Server and PostgreSQL.
create table branmast (
    brancode numeric(5,0) not null primary key,
    brandesc varchar(50)
);

create table icloca (
    brancode numeric(5,0) not null,
    locacode numeric(5,0) not null,
    locadesc varchar(50),
    iscancel numeric(1,0),
    primary key (brancode, locacode)
);

create table icitembrands (
    brandcode varchar(20) not null primary key,
    branddesc varchar(50)
);

create table icitemctrl (
    ctrlcode varchar(20) not null primary key,
    ctrldesc varchar(50)
);

create table icitems (
    itemcode varchar(20) not null primary key,
    itemdesc varchar(100),
    brandcode varchar(20),
    ctrlcode varchar(20),
    pkngunit varchar(10),
    iscancel numeric(1,0)
);

create table icstocktypes (
    stocktypecode numeric(5,0) not null primary key,
    stocktypedesc varchar(50)
);

-- One row per voucher line: qty times drcrsign (1 in, -1 out) is the signed movement.
create table wmstran (
    brancode numeric(5,0) not null,
    vochtype varchar(10) not null,
    vochno numeric(18,0) not null,
    vochdate date not null,
    itemcode varchar(20) not null,
    locacode numeric(5,0),
    stocktypecode numeric(5,0),
    qty numeric(18,4),
    drcrsign numeric(2,0),
    holdqty numeric(18,4),
    releaseqty numeric(18,4),
    stcktran numeric(1,0),
    iscancel numeric(1,0)
);

-- Voucher headers; refvochno points a voucher back at the one it follows.
create table glmast (
    brancode numeric(5,0) not null,
    vochtype varchar(10) not null,
    vochno numeric(18,0) not null,
    vochdate date,
    refvochno numeric(18,0),
    primary key (brancode, vochtype, vochno)
);
