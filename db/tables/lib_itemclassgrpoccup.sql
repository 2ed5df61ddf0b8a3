CREATE TABLE lib_itemclassgrpoccup (
    grpid NUMBER,
    itemclassid NUMBER,
    locationid NUMBER,
    maxcirnum NUMBER,
    pttypeid NUMBER
);
