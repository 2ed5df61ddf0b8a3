CREATE TABLE lib_acqpossuggest (
    locationid NUMBER,
    positionid NUMBER
);
