CREATE TABLE lib_nddpointlink (
    dayofweek VARCHAR2(255),
    locationid NUMBER,
    pointid NUMBER,
    pointlinkid NUMBER,
    pointtime VARCHAR2(30)
);
