CREATE TABLE lib_acqmediatype (
    useflag NUMBER
);
