CREATE TABLE lib_acqreportdocitem (
    acqitemid NUMBER,
    docid NUMBER,
    processid NUMBER
);
