CREATE TABLE lib_srljmacindex (
    checkinid NUMBER
);
