CREATE TABLE lib_invbookcasereserved (
    invbcid NUMBER,
    pointx VARCHAR2(255),
    pointy VARCHAR2(255)
);
