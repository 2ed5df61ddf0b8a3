-- AdministrativeTool: the circulation monitor's polling window (seconds) and the counts at which a
-- location, zone or client row turns red (FrmCirMonitor).
insert into lib_parameter (`key`, value) values ('FrequencyCalCir', '60');
insert into lib_parameter (`key`, value) values ('MaxLocCirAlert', '100');
insert into lib_parameter (`key`, value) values ('MaxZoneCirAlert', '50');
insert into lib_parameter (`key`, value) values ('MaxVcCirAlert', '20');
