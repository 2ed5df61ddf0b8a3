CREATE TABLE lib_ptgroup (
    ptgid NUMBER,
    ptgnameeng VARCHAR2(255),
    ptgnamethai VARCHAR2(255),
    ptgstatus NUMBER
);
