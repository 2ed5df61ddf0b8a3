CREATE TABLE lib_callnothird (
    cnsecid NUMBER,
    cnthirdcode VARCHAR2(255),
    cnthirdcolor VARCHAR2(255),
    cnthirdid NUMBER,
    cnthirdnameen VARCHAR2(255),
    cnthirdnameth VARCHAR2(255)
);
