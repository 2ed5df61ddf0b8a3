' Opens Cataloging forms from Circulation by loading Cataloging.exe from a Cataloging subfolder of
' the application directory at run time. Each shared method checks that the file exists, loads the
' assembly, finds a form type by name and confirms it implements ItfItem or ItfCatSearch. It then
' creates the form through that interface and shows it modally. The two search methods return the
' chosen ID, or an empty string when nothing is chosen.
Option Explicit On
Option Strict On
Option Compare Binary

Imports BelsaVik

Public Class CirItfCat
    Public Shared Sub LoadItem(ByVal bibid As String, ByVal itemid As String, ByVal mode As BelsaVik.OpenMode)
        Dim Y As String = ""
        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\Cataloging\Cataloging.exe") Then
            Dim dllAss As System.Reflection.Assembly = System.Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Cataloging\Cataloging.exe")
            ' The type name is the assembly's own simple name plus ".FrmItem". If no such type
            ' exists, GetType returns Nothing, IsAssignableFrom is False, and nothing is shown.
            Dim itftype As Type = dllAss.GetType(dllAss.GetName.Name & ".FrmItem")
            If GetType(ItfItem).IsAssignableFrom(itftype) Then
                Dim act As ItfItem = CType(Activator.CreateInstance(itftype), ItfItem)
                Dim form As Form = act.getForm(bibid, itemid, mode)
                form.ShowDialog()
            End If
        Else
            MessageBox.Show("Project Cataloging Not Found", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Public Shared Function LoadCatSearchBib() As String
        Dim Y As String = ""
        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\Cataloging\Cataloging.exe") Then
            Dim dllAss As System.Reflection.Assembly = System.Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Cataloging\Cataloging.exe")
            Dim itftype As Type = dllAss.GetType(dllAss.GetName.Name & ".FrmSearch")
            If GetType(ItfCatSearch).IsAssignableFrom(itftype) Then
                Dim act As ItfCatSearch = CType(Activator.CreateInstance(itftype), ItfCatSearch)
                ' The bib ID is read from this same act instance after the dialog closes, so the
                ' instance must outlive ShowDialog.
                Dim form As Form = act.getForm(BelsaVik.SearchFrom.Circulation, "", BelsaVik.SelectMode.single)
                If form.ShowDialog() = DialogResult.OK Then
                    Y = act.getBibID
                End If
                ' Runs whether or not OK was pressed, but only after the ID has been read.
                form.Dispose()
            End If
        Else
            MessageBox.Show("Project Cataloging Not Found", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        ' Empty means cancelled, wrong type or Cataloging missing; callers cannot tell these
        ' apart.
        Return Y
    End Function

    Public Shared Function LoadCatSearchItem() As String
        Dim Y As String = ""
        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\Cataloging\Cataloging.exe") Then
            Dim dllAss As System.Reflection.Assembly = System.Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Cataloging\Cataloging.exe")
            Dim itftype As Type = dllAss.GetType(dllAss.GetName.Name & ".FrmSearch")
            If GetType(ItfCatSearch).IsAssignableFrom(itftype) Then
                Dim act As ItfCatSearch = CType(Activator.CreateInstance(itftype), ItfCatSearch)
                ' Same flow as LoadCatSearchBib, but SearchFrom.Item returns the item ID instead.
                Dim form As Form = act.getForm(BelsaVik.SearchFrom.Item, "", BelsaVik.SelectMode.single)
                If form.ShowDialog() = DialogResult.OK Then
                    Y = act.getItemID
                End If
                form.Dispose()
            End If
        Else
            MessageBox.Show("Project Cataloging Not Found", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        Return Y
    End Function

End Class
