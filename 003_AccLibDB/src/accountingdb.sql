-- Schema and first rows of the accountingdb database (SQL Server; PostgreSQL accepts it too).
-- Ids of every table come from the vars row 'counter' (DatabaseManagerClass.GetNextID).

create table vars (
    varname varchar(100) not null primary key,
    varvalue varchar(4000)
);

create table users (
    userid int not null primary key,
    username varchar(100) not null,
    userpassword varchar(100) not null,
    userstatus varchar(20) not null
);

create table accounts (
    accountid int not null primary key,
    accountholdername varchar(200) not null,
    accountbalance decimal(18,2) not null,
    accountnotes varchar(1000),
    accountversion int not null
);

create table accountsstatement (
    id int not null primary key,
    accountid int not null,
    receiptid int not null,
    receiptdate varchar(20) not null,
    oldbalance decimal(18,2) not null,
    balancechange decimal(18,2) not null,
    newbalance decimal(18,2) not null,
    notes varchar(1000)
);

create table receipts (
    receiptid int not null primary key,
    receiptnumber varchar(50) not null,
    receiptdate varchar(20) not null,
    sourceaccountid int not null,
    destinationaccountid int not null,
    receiptamount decimal(18,2) not null
);

insert into vars (varname, varvalue) values ('counter', '1');
insert into users (userid, username, userpassword, userstatus) values (1, 'admin', '123', 'enabled');
-- the outside account: deposits come from it and draws go to it
insert into accounts (accountid, accountholdername, accountbalance, accountnotes, accountversion) values (-1, 'Outside', 0, '', 1);
