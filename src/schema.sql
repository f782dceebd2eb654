-- Tables that the vendor payment voucher screen reads and writes (MariaDB / MySQL).
-- Loading it again keeps the tables and rows already there.
create table if not exists adposting (
  postdate char(8)                          -- last posted date, yyyyMMdd
);
create table if not exists adbranches (
  brancode int not null primary key,
  brandesc varchar(100),
  address varchar(200),
  city varchar(50),
  telno varchar(50),
  taxregno varchar(50)
);
create table if not exists glaccts (
  brancode int not null,
  acctcode varchar(15) not null,
  acctdesc varchar(100),
  accttype varchar(10),                     -- VENDOR, CASH or BANK
  primary key (brancode, acctcode)
);
create table if not exists glmast (
  brancode int not null,
  vochtype varchar(5) not null,
  vochno varchar(20) not null,
  vochdate date,
  vendcode varchar(15),
  corrcode varchar(15),
  cheqno varchar(25),
  cheqdate date,
  cheqdrwn varchar(25),
  cheqamnt decimal(18,2) default 0,
  advamnt decimal(18,2) default 0,
  iscancel int default 0,
  cancuser varchar(20),
  cancdate datetime,
  primary key (brancode, vochtype, vochno)
);
create table if not exists gltran (
  brancode int not null,
  vochtype varchar(5) not null,
  vochno varchar(20) not null,
  vochdate date,
  tranno int not null,
  trantype varchar(20),                     -- INVOICEPAYMENT, ADVANCE or CONTRA
  acctcode varchar(15),
  invno varchar(50),
  refno varchar(50),
  refdate date,
  remarks varchar(200),
  invamnt decimal(18,2) default 0,
  discamnt decimal(18,2) default 0,
  valueafterdisc decimal(18,2) default 0,
  whtaxpct decimal(9,3) default 0,
  whtaxamnt decimal(18,2) default 0,
  valueafterwhtax decimal(18,2) default 0,
  paidamnt decimal(18,2) default 0,
  invbal decimal(18,2) default 0,
  amount decimal(18,2) default 0,
  drcrtype varchar(2),                      -- DR or CR
  drcrsign int,                             -- 1 debit, -1 credit
  dramount decimal(18,2) default 0,
  cramount decimal(18,2) default 0,
  iscancel int default 0,
  primary key (brancode, vochtype, vochno, tranno)
);
create table if not exists gltranlink (
  brancode int not null,
  vochtype varchar(5) not null,
  vochno varchar(20) not null,
  refno varchar(50),                        -- invoice number the amount belongs to
  dracctcode varchar(15),
  cracctcode varchar(15),
  dramount decimal(18,2) default 0,
  cramount decimal(18,2) default 0,
  iscancel int default 0
);
