-- The version of each table that workstations keep a copy of (BelsaVik.TableVersion, ManageFile);
-- a change to the table raises it.
create table lib_tableversion (
    tablename varchar2(50) primary key,
    version number default 1 not null
);
