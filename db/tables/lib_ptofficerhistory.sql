CREATE TABLE lib_ptofficerhistory (
    actdate VARCHAR2(30),
    actionid NUMBER,
    acttime VARCHAR2(30),
    editedofficerid NUMBER,
    officerid NUMBER
);
