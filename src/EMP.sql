-- The EMP table that frmDatasetODP reads and writes, with the types that its adapter's parameters
-- describe. Applied as scott, so it is created in scott's own schema.
CREATE TABLE EMP (
    EMPNO    NUMERIC(4) PRIMARY KEY,
    ENAME    VARCHAR(10),
    JOB      VARCHAR(9),
    MGR      NUMERIC(4),
    HIREDATE DATE,
    SAL      NUMERIC(7,2),
    COMM     NUMERIC(7,2),
    DEPTNO   NUMERIC(2)
);
