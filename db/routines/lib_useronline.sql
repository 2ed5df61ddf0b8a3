-- A session ends when the program updates its open row (log out, closing the main window, a new
-- login marking the sessions left open, all of which write its note): the log-off date (Buddhist
-- era, as logindate) and time are stamped, so the session leaves the online list for the history.
create trigger lib_useronline_logoff before update on lib_useronline for each row
begin
  if :new.logoffdate is null then
    :new.logoffdate := to_char(sysdate + interval 543 year, 'YYYYMMDD');
    :new.logofftime := to_char(sysdate, 'HH24MISS');
  end if;
end;
/
