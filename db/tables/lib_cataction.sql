CREATE TABLE lib_cataction (
    catactdesc VARCHAR2(255),
    catactid VARCHAR2(50)
);
