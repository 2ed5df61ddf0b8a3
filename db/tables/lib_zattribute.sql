-- A server's own Bib-1 Use attribute for a search field, where it differs from the default.
create table lib_zattribute (
    attrid number primary key,
    serverid number,
    field varchar2(100),
    `use` varchar2(10)
);
