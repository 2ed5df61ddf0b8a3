CREATE TABLE lib_nddpatrontype (
    patrontypeid NUMBER
);
