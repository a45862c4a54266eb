-- Tables that ADViewLog reads. The entry, update and cancel stamps are text that begins with
-- yyyyMMdd (yyyyMMddHHmmss), as the query compares left(stamp,8) as text.
create table glmast (
  brancode varchar(10) not null,
  vochtype varchar(10) not null,
  vochno int not null,
  vochdate date,
  entruser varchar(20),
  entrdttm varchar(14),
  updtuser varchar(20),
  updtdttm varchar(14),
  cancuser varchar(20),
  cancdttm varchar(14),
  primary key (vochtype, vochno)
);

create table gltran (
  vochtype varchar(10) not null,
  vochno int not null,
  tranno int not null,
  acctcode varchar(15),
  remarks varchar(200),
  amount decimal(15,2),
  drcrtype char(1),
  primary key (vochtype, vochno, tranno)
);

create table glaccts (
  brancode varchar(10) not null,
  acctcode varchar(15) not null,
  acctdesc varchar(100),
  primary key (brancode, acctcode)
);

create table users (
  userid varchar(20) not null primary key
);
