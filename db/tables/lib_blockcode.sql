CREATE TABLE lib_blockcode (
    blockid NUMBER,
    blockdesth VARCHAR2(255)
);
