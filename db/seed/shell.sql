-- The shell's home window: its news page and the helpdesk, pages of the file server on this
-- machine (stubs/files/pages), and the library's code that the helpdesk address ends with.
insert into lib_parameter (`key`, value) values ('NewsUrl', 'http://127.0.0.1/News/');
insert into lib_parameter (`key`, value) values ('HelpdeskURL', 'http://127.0.0.1/Helpdesk/?org=');
insert into lib_parameter (`key`, value) values ('orgcode', 'CL');
