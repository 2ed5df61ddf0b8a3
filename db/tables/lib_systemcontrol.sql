CREATE TABLE lib_systemcontrol (
    executepath VARCHAR2(255),
    menuorder NUMBER,
    sysid NUMBER,
    systemname VARCHAR2(255),
    useflag NUMBER
);
