CREATE TABLE lib_srlfreq (
    freqdesc VARCHAR2(255),
    freqid NUMBER,
    freqnamestatus NUMBER,
    freqtype VARCHAR2(255),
    numday VARCHAR2(255)
);
