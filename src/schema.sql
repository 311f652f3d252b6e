-- Tables that the User Profile screen and its modules read and write.
create table adusers (
  userid varchar(20) not null primary key,
  username varchar(100),
  userpwd varchar(50),
  emailid varchar(100),
  usertype varchar(1),
  defaultmodule varchar(20),
  brancode int,
  bdateentry int,
  salespers int,
  spercode varchar(20),
  sperdesc varchar(100),
  noofbdays int,
  inactive int,
  inactuser varchar(20),
  inactdttm varchar(20),
  dashboardalow int,
  reportlimitdays int,
  dblimitbrancode int,
  dblimituserid int,
  restrictedaccts int,
  islocked int,
  iscancel int,
  entruser varchar(20),
  entrdttm varchar(20),
  updtuser varchar(20),
  updtdttm varchar(20),
  cancuser varchar(20),
  cancdttm varchar(20)
);

create table admenu (
  menuid varchar(20) not null primary key,
  menudesc varchar(100),
  submenu int,
  notshow int,
  iscancel int
);

create table aduserauth (
  userid varchar(20) not null,
  menuid varchar(20) not null,
  alowview int,
  alowadd int,
  alowedt int,
  alowdel int,
  alowprnt int,
  alowchck int,
  iscancel int,
  updtuser varchar(20),
  updtdttm varchar(20)
);

create table aduserbrans (
  userid varchar(20) not null,
  brancode int not null,
  alowview int,
  iscancel int
);

create table aduserdb (
  userid varchar(20) not null,
  dbname varchar(50) not null,
  iscancel int
);

create table glaccts (
  acctcode varchar(20) not null primary key,
  acctdesc varchar(100),
  accttype varchar(50),
  ctrldetl int,
  iscancel int
);

create table branches (
  brancode int not null primary key,
  brandesc varchar(100)
);

create table modules (
  moduleid varchar(20) not null primary key
);

create table dashboards (
  dbname varchar(50) not null primary key
);
