-- The shell's home window: its news page and the helpdesk page (whose address ends with the
-- library's orgcode), pages of the file server on this machine (stubs/files/pages).
insert into lib_parameter (`key`, value) values ('NewsUrl', 'http://127.0.0.1/News/');
insert into lib_parameter (`key`, value) values ('HelpdeskURL', 'http://127.0.0.1/Helpdesk/?org=');
-- The forms an officer can pin to the shortcut panel (lib_pinform: the form and its program;
-- lib_pinlink: the pin, its icon in the shell's ShortcutIcon resources and the form's arguments).
-- Pins 28 to 30 are CreateList's, whose menu is made with a flag.
insert into lib_pinform (formid, formname, projectpath) values (1, 'FrmCirCheckout', 'Circulation.exe');
insert into lib_pinform (formid, formname, projectpath) values (2, 'FrmCirReturn', 'Circulation.exe');
insert into lib_pinform (formid, formname, projectpath) values (3, 'FrmSearch', 'Cataloging.exe');
insert into lib_pinlink (pinid, formid, icon, defaultparameter) values (1, 1, 'Circulation100', null);
insert into lib_pinlink (pinid, formid, icon, defaultparameter) values (2, 2, 'Circulation100', null);
insert into lib_pinlink (pinid, formid, icon, defaultparameter) values (3, 3, 'Cataloging100', null);
