CREATE TABLE lib_srlbindingvendor (
    bvdaddr VARCHAR2(255),
    bvdcontactname VARCHAR2(255),
    bvdemail VARCHAR2(255),
    bvdfax VARCHAR2(255),
    bvdid VARCHAR2(50),
    bvdname VARCHAR2(255),
    bvdpostcode VARCHAR2(255),
    bvdprovid NUMBER,
    bvdtel VARCHAR2(255)
);
