-- Budget units, their policies and their transactions get their ids on insert (the screens of
-- Acquisition and PolicyManagement insert them without one, then read MAX back): the next id
-- after the highest.
create trigger lib_acqunit_id before insert on lib_acqunit for each row
begin
  if :new.unitid is null then
    :new.unitid := (select nvl(max(unitid), 0) + 1 from lib_acqunit);
  end if;
end;
/
create trigger lib_acqunitpolicy_id before insert on lib_acqunitpolicy for each row
begin
  if :new.upid is null then
    :new.upid := (select nvl(max(upid), 0) + 1 from lib_acqunitpolicy);
  end if;
end;
/
create trigger lib_acqtransaction_id before insert on lib_acqtransaction for each row
begin
  if :new.acqtstid is null then
    :new.acqtstid := (select nvl(max(acqtstid), 0) + 1 from lib_acqtransaction);
  end if;
end;
/
-- Gifts and thanks waiting for their request (lib_acqcmpresource): the screens that add them from
-- a suggestion, an import or the gift dialog's media and serial pages give no sgid.
create trigger lib_acqcmpresource_id before insert on lib_acqcmpresource for each row
begin
  if :new.sgid is null then
    :new.sgid := (select nvl(max(sgid), 0) + 1 from lib_acqcmpresource);
  end if;
end;
/
