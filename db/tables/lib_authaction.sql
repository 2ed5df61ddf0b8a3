CREATE TABLE lib_authaction (
    authactdetail CLOB,
    authactid NUMBER
);
