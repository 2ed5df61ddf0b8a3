-- The file server's addresses and accounts (FTP or HTTP), one row per kind of file.
create table lib_picparameter (
    parameterid varchar2(10) primary key,
    picprotocal varchar2(10),
    serveraddr varchar2(200),
    folderpath varchar2(200),
    picusername varchar2(100),
    picpassword varchar2(100),
    reportheader varchar2(2000)
);
