CREATE TABLE lib_invbookcasepath (
    invbcid NUMBER,
    pointno VARCHAR2(255),
    pointx VARCHAR2(255),
    pointy VARCHAR2(255)
);
