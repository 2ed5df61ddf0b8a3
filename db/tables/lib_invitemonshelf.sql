CREATE TABLE lib_invitemonshelf (
    itemid VARCHAR2(50),
    shelfid NUMBER,
    status NUMBER
);
