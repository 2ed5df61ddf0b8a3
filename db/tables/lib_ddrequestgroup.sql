-- A new delivery note is unpaid (pay type 0) until its fee is paid.
CREATE TABLE lib_ddrequestgroup (
    ddreqgrpcode NUMBER,
    ddreqgrpdate VARCHAR2(30),
    ddreqgrpid NUMBER,
    ddreqgrpofficer VARCHAR2(255),
    ddreqgrppaydate VARCHAR2(30),
    ddreqgrppaytime VARCHAR2(30),
    ddreqgrppaytype NUMBER DEFAULT 0,
    ddreqgrpsumcost NUMBER,
    ddreqgrpsumpay VARCHAR2(255),
    ddreqgrptime VARCHAR2(30),
    ddreqrespofficer VARCHAR2(255)
);
CREATE SEQUENCE lib_ddrequestgroup_seq;
