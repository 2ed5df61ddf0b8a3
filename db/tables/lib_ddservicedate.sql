CREATE TABLE lib_ddservicedate (
    ddlocationid NUMBER,
    ddsdayofweek VARCHAR2(255),
    ddstime VARCHAR2(30)
);
