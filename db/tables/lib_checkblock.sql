CREATE TABLE lib_checkblock (
    blockid NUMBER,
    locationid NUMBER,
    overrideflag NUMBER,
    pttypeid NUMBER
);
