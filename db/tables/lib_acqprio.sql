CREATE TABLE lib_acqprio (
    priodescript CLOB,
    prioid NUMBER,
    prioname VARCHAR2(255),
    prionameeng VARCHAR2(255),
    weight NUMBER
);
-- A new priority (011 FrmPOACQPriority) inserts without prioid (Oracle numbers it):
-- the database gives the next after the highest.
CREATE TRIGGER lib_acqprio_id BEFORE INSERT ON lib_acqprio FOR EACH ROW
    :new.prioid := NVL(:new.prioid, (SELECT NVL(MAX(prioid), 0) + 1 FROM lib_acqprio));
