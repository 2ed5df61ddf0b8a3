-- Where each group of files is uploaded (url) and read from (download).
create table lib_fileurl (
    groupname varchar2(100) primary key,
    url varchar2(500),
    download varchar2(500)
);
