CREATE TABLE lib_locationfloor (
    floorid NUMBER,
    locationid NUMBER
);
