CREATE TABLE lib_crltable (
    tableid NUMBER,
    tablename VARCHAR2(255)
);
