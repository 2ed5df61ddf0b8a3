CREATE TABLE lib_itemsource (
    description CLOB,
    itemsourceid NUMBER
);
