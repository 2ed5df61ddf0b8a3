-- The search fields of the Z39.50 client and their Bib-1 Use attribute.
create table lib_zmarcattrib (
    attribid number primary key,
    attribname varchar2(100),
    defaultuse varchar2(10),
    status varchar2(1)
);
