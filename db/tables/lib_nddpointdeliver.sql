CREATE TABLE lib_nddpointdeliver (
    requestid NUMBER,
    status NUMBER
);
