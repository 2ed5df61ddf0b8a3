CREATE TABLE lib_ddlocation (
    ddlocationid NUMBER,
    ddlocationname VARCHAR2(255),
    ddlocationstatus VARCHAR2(255)
);
