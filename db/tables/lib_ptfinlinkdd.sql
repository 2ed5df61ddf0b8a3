CREATE TABLE lib_ptfinlinkdd (
    ddreqgrpid NUMBER,
    ftid NUMBER
);
