CREATE TABLE lib_srlbinding (
    binderydate VARCHAR2(30),
    bindid VARCHAR2(50),
    bvdid VARCHAR2(50),
    copytobind VARCHAR2(255),
    expectdate VARCHAR2(30),
    holdingid VARCHAR2(50),
    note CLOB
);
