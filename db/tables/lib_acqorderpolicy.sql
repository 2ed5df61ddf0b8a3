CREATE TABLE lib_acqorderpolicy (
    maxapvlimit VARCHAR2(255),
    maxordlimit VARCHAR2(255),
    ordpoid NUMBER,
    useflag NUMBER
);
