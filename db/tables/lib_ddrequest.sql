-- The request id comes from the database: the program inserts requests without one.
CREATE SEQUENCE lib_ddrequest_seq;
CREATE TABLE lib_ddrequest (
    approver VARCHAR2(255),
    cirid NUMBER,
    ddexamdate VARCHAR2(30),
    ddexamofficer VARCHAR2(255),
    ddexampic VARCHAR2(255),
    ddexamtime VARCHAR2(30),
    ddlocationid NUMBER,
    ddreqdate VARCHAR2(30),
    ddreqgrpid NUMBER,
    ddreqid NUMBER DEFAULT (NEXT VALUE FOR lib_ddrequest_seq),
    ddreqnote CLOB,
    ddreqstatus NUMBER,
    ddreqtime VARCHAR2(30),
    ddsenddate VARCHAR2(30),
    ddsendtime VARCHAR2(30),
    itemid VARCHAR2(50),
    processdate VARCHAR2(30),
    processtime VARCHAR2(30),
    userid NUMBER
);
