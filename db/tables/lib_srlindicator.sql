CREATE TABLE lib_srlindicator (
    description CLOB,
    indicatorcode VARCHAR2(255),
    indicatorno VARCHAR2(255),
    tagid VARCHAR2(50)
);
