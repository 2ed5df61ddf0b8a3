Imports BelsaVik.Database

''' <summary>Catalogue records for the tests to index and search.</summary>
Public Module Records
    ''' <summary>
    ''' Saves a record as the MARC editor saves a new one (the next bibid after the highest), with its
    ''' fields given as "tag|indicators|data", shown (status 1) and with its index row; returns the bibid.
    ''' </summary>
    Public Function AddBib(ByVal ParamArray fields() As String) As String
        Dim db As New DbExecute
        Dim bibid As String = db.ExecuteReturn("insert into lib_bibleader(bibid, leader) values((select 'b'||trim(to_char(to_number(substr(nvl(max(bibid), 'b00000000'), 2))+1, '00000000')) from lib_bibleader), :Leader) returning bibid into :BibID",
                                               {New SQLParam(":Leader", "00000nam a2200000   4500")}, {New SQLParam(":BibID")})(":BibID")
        For line As Integer = 0 To fields.Length - 1
            Dim f() As String = fields(line).Split("|"c)
            db.Execute("insert into lib_bibdirdf (bibid, tagid, indicator1, indicator2, subfield, linenumber) values (:bibid, :tag, :ind1, :ind2, :data, :line)",
                       New SQLParam(":bibid", bibid), New SQLParam(":tag", f(0)), New SQLParam(":ind1", f(1).Substring(0, 1)),
                       New SQLParam(":ind2", f(1).Substring(1, 1)), New SQLParam(":data", f(2).Replace("$", ChrW(31))), New SQLParam(":line", CStr(line + 1)))
        Next
        db.Execute("insert into lib_bibinfo (bibid, bibstatusid) values (:bibid, 1)", New SQLParam(":bibid", bibid))
        db.Execute("insert into lib_bibindex (bibid) values (:bibid)", New SQLParam(":bibid", bibid))
        If db.GetError <> "" Then Throw New InvalidOperationException(db.GetError)
        Return bibid
    End Function
End Module
