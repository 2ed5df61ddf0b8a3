' Resets and prepares this form as a search dialog, then returns the form itself. It reloads
' locations and language, sets the select mode and key types, shows 50 rows per page, hides the
' search box and refreshes the tab and discipline views.
Imports BelsaVik
Partial Public NotInheritable Class FrmSearchfromIssue
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfJindxSearch

    Public Function getForm(ByVal searchType As SearchFrom, ByVal searchKey As String, ByVal selectMode As SelectMode) As System.Windows.Forms.Form Implements BelsaVik.ItfJindxSearch.getForm
        '------------------------------------
        ' clear form
        '------------------------------------
        loadLocation()
        loadLanguage()

        Me.selectMode = selectMode
        setKeyType()
        setKeyTypeAdv()

        '------------------------
        ' default page no.
        '   display 50 row
        '------------------------
        tscPage.SelectedIndex = 1

        ' Hide SearchBox
        SplitContainer1.Panel1Collapsed = True

        ' tab control
        TabControl1_SelectedIndexChanged(Nothing, New System.EventArgs)

        ' show discipline
        ptbIns_Click(Nothing, New System.EventArgs)

        ' set search key
        If searchKey.Trim <> "" Then
            ' Only a key that is non-blank after trimming selects a type; a blank key leaves
            ' cmbType as it was.
            cmbType.SelectedValue = searchType
        End If

        ' The caller receives this same instance, already configured.
        Return Me
    End Function

End Class
