CREATE TABLE lib_acqsrlpaytype (
    paytypeen VARCHAR2(255),
    paytypeid NUMBER,
    paytypename VARCHAR2(255),
    paytypeth VARCHAR2(255)
);
