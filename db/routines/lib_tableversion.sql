-- Each table that workstations keep a copy of (BelsaVik.ManageFile) raises its version in
-- lib_tableversion on every change, so BelsaVik.TableVersion tells the copy is behind.
create trigger lib_parameter_insver after insert on lib_parameter for each row update lib_tableversion set version = version + 1 where tablename = 'lib_parameter'
/
create trigger lib_parameter_updver after update on lib_parameter for each row update lib_tableversion set version = version + 1 where tablename = 'lib_parameter'
/
create trigger lib_parameter_delver after delete on lib_parameter for each row update lib_tableversion set version = version + 1 where tablename = 'lib_parameter'
/
create trigger lib_bibtag_insver after insert on lib_bibtag for each row update lib_tableversion set version = version + 1 where tablename = 'lib_bibtag'
/
create trigger lib_bibtag_updver after update on lib_bibtag for each row update lib_tableversion set version = version + 1 where tablename = 'lib_bibtag'
/
create trigger lib_bibtag_delver after delete on lib_bibtag for each row update lib_tableversion set version = version + 1 where tablename = 'lib_bibtag'
/
create trigger lib_bibsubfield_insver after insert on lib_bibsubfield for each row update lib_tableversion set version = version + 1 where tablename = 'lib_bibsubfield'
/
create trigger lib_bibsubfield_updver after update on lib_bibsubfield for each row update lib_tableversion set version = version + 1 where tablename = 'lib_bibsubfield'
/
create trigger lib_bibsubfield_delver after delete on lib_bibsubfield for each row update lib_tableversion set version = version + 1 where tablename = 'lib_bibsubfield'
/
create trigger lib_bibindicator_insver after insert on lib_bibindicator for each row update lib_tableversion set version = version + 1 where tablename = 'lib_bibindicator'
/
create trigger lib_bibindicator_updver after update on lib_bibindicator for each row update lib_tableversion set version = version + 1 where tablename = 'lib_bibindicator'
/
create trigger lib_bibindicator_delver after delete on lib_bibindicator for each row update lib_tableversion set version = version + 1 where tablename = 'lib_bibindicator'
/
create trigger lib_language_insver after insert on lib_language for each row update lib_tableversion set version = version + 1 where tablename = 'lib_language'
/
create trigger lib_language_updver after update on lib_language for each row update lib_tableversion set version = version + 1 where tablename = 'lib_language'
/
create trigger lib_language_delver after delete on lib_language for each row update lib_tableversion set version = version + 1 where tablename = 'lib_language'
/
create trigger lib_country_insver after insert on lib_country for each row update lib_tableversion set version = version + 1 where tablename = 'lib_country'
/
create trigger lib_country_updver after update on lib_country for each row update lib_tableversion set version = version + 1 where tablename = 'lib_country'
/
create trigger lib_country_delver after delete on lib_country for each row update lib_tableversion set version = version + 1 where tablename = 'lib_country'
/
create trigger lib_initemplate_insver after insert on lib_initemplate for each row update lib_tableversion set version = version + 1 where tablename = 'lib_initemplate'
/
create trigger lib_initemplate_updver after update on lib_initemplate for each row update lib_tableversion set version = version + 1 where tablename = 'lib_initemplate'
/
create trigger lib_initemplate_delver after delete on lib_initemplate for each row update lib_tableversion set version = version + 1 where tablename = 'lib_initemplate'
/
create trigger lib_bibctrlpos_insver after insert on lib_bibctrlpos for each row update lib_tableversion set version = version + 1 where tablename = 'lib_bibctrlpos'
/
create trigger lib_bibctrlpos_updver after update on lib_bibctrlpos for each row update lib_tableversion set version = version + 1 where tablename = 'lib_bibctrlpos'
/
create trigger lib_bibctrlpos_delver after delete on lib_bibctrlpos for each row update lib_tableversion set version = version + 1 where tablename = 'lib_bibctrlpos'
/
create trigger lib_bibctrlcode_insver after insert on lib_bibctrlcode for each row update lib_tableversion set version = version + 1 where tablename = 'lib_bibctrlcode'
/
create trigger lib_bibctrlcode_updver after update on lib_bibctrlcode for each row update lib_tableversion set version = version + 1 where tablename = 'lib_bibctrlcode'
/
create trigger lib_bibctrlcode_delver after delete on lib_bibctrlcode for each row update lib_tableversion set version = version + 1 where tablename = 'lib_bibctrlcode'
/
