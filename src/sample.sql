-- Sample data for starting the screen.
insert into branches values (1,'Head Office'),(2,'City Branch');
insert into modules values ('ACCOUNTS'),('INVENTORY'),('SALES');
insert into dashboards values ('CASHFLOW'),('SALES');
insert into glaccts values ('SP001','Anna Baker','SALES PERSONS',2,0),('SP002','Carl Dunn','SALES PERSONS',2,0);
insert into admenu values
  ('01','Accounts',1,0,0),('0101','Vouchers',1,0,0),
  ('010101','Journal Voucher',0,0,0),('010102','Payment Voucher',0,0,0),
  ('02','Inventory',1,0,0),('0201','Stock',1,0,0),('020101','Item Master',0,0,0);
insert into adusers(userid,username,userpwd,emailid,usertype,defaultmodule,brancode,bdateentry,salespers,spercode,sperdesc,
  noofbdays,inactive,dashboardalow,iscancel) values
  ('ADMIN','Administrator','admin','admin@example.com','A','ACCOUNTS',1,1,0,'','',0,0,1,0),
  ('ACCT01','Accounts Clerk','clerk','clerk@example.com','O','SALES',2,0,1,'SP001','Anna Baker',3,0,0,0);
insert into aduserauth(userid,menuid,alowview,alowadd,alowedt,alowdel,alowprnt,alowchck,iscancel) values
  ('ADMIN','01',1,0,0,0,0,0,0),('ADMIN','0101',1,0,0,0,0,0,0),('ADMIN','010101',1,1,1,1,1,0,0),
  ('ADMIN','010102',1,1,1,1,1,0,0),('ADMIN','02',1,0,0,0,0,0,0),('ADMIN','0201',1,0,0,0,0,0,0),
  ('ADMIN','020101',1,1,1,1,1,0,0),('ACCT01','01',1,0,0,0,0,0,0),('ACCT01','0101',1,0,0,0,0,0,0),
  ('ACCT01','010101',1,1,0,0,0,0,0);
insert into aduserbrans values ('ADMIN',1,1,0),('ACCT01',2,1,0);
insert into aduserdb values ('ADMIN','CASHFLOW',0);
