CREATE TABLE lib_opacindex (
    author VARCHAR2(255),
    bibstatusid NUMBER,
    call_number_sort VARCHAR2(255),
    callnumber NUMBER,
    dateentered VARCHAR2(30),
    id NUMBER,
    lang VARCHAR2(255),
    mediatype VARCHAR2(255),
    placepb VARCHAR2(255),
    publisher VARCHAR2(255),
    pubyear NUMBER,
    source VARCHAR2(255),
    title VARCHAR2(255),
    type VARCHAR2(255)
);
