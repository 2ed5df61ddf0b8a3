CREATE TABLE lib_sip2lang (
    code VARCHAR2(255),
    language VARCHAR2(255)
);
