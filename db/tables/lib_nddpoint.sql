CREATE TABLE lib_nddpoint (
    ddpointid NUMBER,
    ddpointname VARCHAR2(255),
    pointid NUMBER,
    pointname VARCHAR2(255),
    status NUMBER,
    statusid NUMBER,
    mappath VARCHAR2(255),
    pointtype NUMBER
);
