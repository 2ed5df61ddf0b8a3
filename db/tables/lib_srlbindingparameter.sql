CREATE TABLE lib_srlbindingparameter (
    autoprepare VARCHAR2(255),
    locationid NUMBER
);
