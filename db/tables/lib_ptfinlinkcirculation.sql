CREATE TABLE lib_ptfinlinkcirculation (
    cirid NUMBER,
    ftid NUMBER,
    status NUMBER
);
