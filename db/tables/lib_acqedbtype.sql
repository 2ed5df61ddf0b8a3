CREATE TABLE lib_acqedbtype (
    edbtypeid NUMBER
);
