CREATE TABLE lib_srlfreq (
    freqdesc VARCHAR2(255),
    freqid VARCHAR2(10),
    freqnamestatus VARCHAR2(255),
    freqtype VARCHAR2(255),
    numday VARCHAR2(255)
);
