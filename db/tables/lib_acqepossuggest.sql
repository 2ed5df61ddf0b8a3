CREATE TABLE lib_acqepossuggest (
    locationid NUMBER,
    positionid NUMBER
);
