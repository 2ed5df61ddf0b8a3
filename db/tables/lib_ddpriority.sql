CREATE TABLE lib_ddpriority (
    ddlevelcolor VARCHAR2(255),
    ddlevelid NUMBER,
    ddlevelname VARCHAR2(255)
);
