Namespace IndexSolr
''' <summary>
''' ส่วนตั้งค่าเกี่ยวกับการเชื่อมต่อฐานข้อมูล <see cref="DbExecute"/>
''' </summary>
''' <remarks></remarks>
Friend Class DbConfig
    ''' <summary>
    ''' Server and Service feed the connection string in OpenConn.
    ''' </summary>
    Public Shared Server As String = "127.0.0.1"
    Public Shared Service As String = "wulibph4"
End Class
End Namespace
