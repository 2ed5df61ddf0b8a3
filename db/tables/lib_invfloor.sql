CREATE TABLE lib_invfloor (
    buildingname VARCHAR2(255),
    description CLOB,
    floorid NUMBER,
    floorname VARCHAR2(255),
    floorstatus NUMBER DEFAULT 1,
    locationid NUMBER,
    picturepath VARCHAR2(255),
    zone VARCHAR2(255)
);
