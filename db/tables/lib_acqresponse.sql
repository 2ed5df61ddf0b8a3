CREATE TABLE lib_acqresponse (
    acqitemid NUMBER,
    discount NUMBER,
    expirecomment CLOB,
    expiredate VARCHAR2(30),
    offer NUMBER,
    price NUMBER,
    priceuntil NUMBER,
    qtid NUMBER,
    quantity NUMBER,
    quodate VARCHAR2(30),
    quono VARCHAR2(255),
    selectflag NUMBER,
    transfertime VARCHAR2(30),
    vdid NUMBER
);
