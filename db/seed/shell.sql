-- The shell's home window: its news page and the helpdesk page (whose address ends with the
-- library's orgcode), pages of the file server on this machine (stubs/files/pages).
insert into lib_parameter (`key`, value) values ('NewsUrl', 'http://127.0.0.1/News/');
insert into lib_parameter (`key`, value) values ('HelpdeskURL', 'http://127.0.0.1/Helpdesk/?org=');
