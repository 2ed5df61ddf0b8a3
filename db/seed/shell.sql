-- The shell's home window: its news page and the helpdesk, pages of the file server on this
-- machine (stubs/files/pages) (the helpdesk address ends with the library's orgcode).
insert into lib_parameter (`key`, value) values ('NewsUrl', 'http://127.0.0.1/News/');
insert into lib_parameter (`key`, value) values ('HelpdeskURL', 'http://127.0.0.1/Helpdesk/?org=');
