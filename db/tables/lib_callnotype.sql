CREATE TABLE lib_callnotype (
    callnocode VARCHAR2(255),
    callnotypeid NUMBER,
    callnotypename VARCHAR2(255)
);
