-- The program's settings, one value per key.
create table lib_parameter (
    `key` varchar2(100) primary key,
    value varchar2(2000),
    keyid number
);
