CREATE TABLE lib_locationparameter (
    "key" VARCHAR2(255),
    keyid NUMBER,
    locationid NUMBER,
    value VARCHAR2(255)
);
