CREATE TABLE lib_ptline (
    lineid NUMBER,
    linenameeng VARCHAR2(255),
    linenamethai VARCHAR2(255),
    linestatus NUMBER
);
CREATE SEQUENCE lib_ptline_seq;
