-- The Z39.50 servers the catalogue searches (FrmZSearch) and PolicyManagement keeps (FrmZ39Server).
create table lib_zserver (
    serverid number primary key,
    servername varchar2(200),
    ipaddress varchar2(200),
    port varchar2(10),
    dbname varchar2(100),
    opacflag varchar2(1),
    elementset varchar2(10),
    recordsyntax varchar2(20),
    querycharset varchar2(100),
    displaycharset varchar2(100),
    userid varchar2(100),
    pwd varchar2(100),
    timeout varchar2(10),
    characterscheme varchar2(100)
);
