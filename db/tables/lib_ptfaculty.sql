CREATE TABLE lib_ptfaculty (
    facultyid NUMBER,
    facultyinitialeng VARCHAR2(255),
    facultyinitialthai VARCHAR2(255),
    facultynameeng VARCHAR2(255),
    facultynamethai VARCHAR2(255),
    facultystatus VARCHAR2(255)
);
CREATE SEQUENCE lib_ptfaculty_seq;
