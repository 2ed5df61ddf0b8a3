CREATE TABLE lib_pinform (
    formid NUMBER,
    formname VARCHAR2(255),
    projectpath VARCHAR2(255)
);
