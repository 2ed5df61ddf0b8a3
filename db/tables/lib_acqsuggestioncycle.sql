CREATE TABLE lib_acqsuggestioncycle (
    cycdesc VARCHAR2(255),
    cycid NUMBER,
    enddate VARCHAR2(30),
    startdate VARCHAR2(30)
);
