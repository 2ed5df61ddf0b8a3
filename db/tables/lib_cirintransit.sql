CREATE TABLE lib_cirintransit (
    actdate VARCHAR2(30),
    acttime VARCHAR2(30),
    cirid NUMBER,
    ctid NUMBER,
    destinationid NUMBER,
    holdid NUMBER,
    itemid VARCHAR2(50),
    requestid NUMBER,
    sourceid NUMBER,
    status NUMBER,
    transittype NUMBER
);
