CREATE TABLE lib_acqmediatype (
    typeid NUMBER,
    typename VARCHAR2(255),
    typenameeng VARCHAR2(255),
    useflag NUMBER
);
