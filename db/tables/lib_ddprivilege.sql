CREATE TABLE lib_ddprivilege (
    ddlevelid NUMBER,
    maxdelivery NUMBER,
    pttypeid NUMBER
);
