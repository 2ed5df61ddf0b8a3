CREATE TABLE lib_sip2msg (
    langcode VARCHAR2(255)
);
