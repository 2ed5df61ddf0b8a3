CREATE TABLE lib_blockcode (
    blockdesth VARCHAR2(255)
);
