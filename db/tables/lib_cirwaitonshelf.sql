CREATE TABLE lib_cirwaitonshelf (
    flag VARCHAR2(255),
    itemid VARCHAR2(50),
    locationid NUMBER
);
