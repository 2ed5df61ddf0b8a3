CREATE TABLE lib_ptprogram (
    facultyid NUMBER,
    programid NUMBER,
    programinitialeng VARCHAR2(255),
    programinitialthai VARCHAR2(255),
    programnameeng VARCHAR2(255),
    programnamethai VARCHAR2(255),
    programstatus VARCHAR2(255)
);
CREATE SEQUENCE lib_ptprogram_seq;
