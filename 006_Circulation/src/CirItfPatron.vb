' Opens dialogs from a separate Patron program at run time, so Circulation can search, renew, top
' up and edit patrons without a compile-time reference to it. Each method checks for
' Patron\Patron.exe under the application folder, loads it by reflection and looks up a named form
' type in the assembly's root namespace. It goes on only if that type implements the matching
' BelsaVik interface. The interface object hands back a Form, which is shown modally and then
' disposed. The search methods read the chosen ID back from the interface object after OK.
Imports BelsaVik

Public Class CirItfPatron

    Public Shared Function LoadSearchUser() As String
        ' The empty string comes back whenever the executable is missing, the form type does not
        ' match, or the dialog closes with anything but OK.
        Dim userid = ""

        ' The path is built from the running program's folder, so Patron.exe must be deployed in a
        ' Patron subfolder beside it.
        If IO.File.Exists(My.Application.Info.DirectoryPath & "\Patron\Patron.exe") Then
            ' The type name is the assembly's simple name plus ".FrmPTSearch", so the form must
            ' sit in a namespace equal to that name.
            Dim pModuleAssembly As System.Reflection.Assembly = _
               System.Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Patron\Patron.exe")

            ' Obtain a reference to a form type contained in the assembly. 
            Dim pObjectType As Type = _
                pModuleAssembly.GetType(pModuleAssembly.GetName.Name + ".FrmPTSearch")

            ' Create an instance of the loaded assembly's form.
            Dim ITF = GetType(ItfPatronSearch).IsAssignableFrom(pObjectType)

            ' If GetType found no such type it returns Nothing, and IsAssignableFrom(Nothing) is
            ' False, so a missing or mismatched form silently yields "" with no message.
            If ITF = True Then
                ' Activator.CreateInstance needs a public parameterless constructor on the form
                ' type.
                Dim ptsearch As ItfPatronSearch = CType(Activator.CreateInstance(pObjectType), ItfPatronSearch)
                Dim fm As Form = ptsearch.getForm

                ' The same form type serves both searches; this flag, set before the dialog is
                ' shown, is what separates this call from LoadSearchOfficer.
                ptsearch.sSearchType = enumSearchType.stUser

                ' ShowDialog blocks until the form closes, and a modally shown form is not
                ' disposed on close, hence the explicit Dispose below.
                Dim rest = fm.ShowDialog()
                If rest = Windows.Forms.DialogResult.OK Then
                    ' The ID is read through the interface object, not the Form, because the
                    ' dialog's result lives on ptsearch.
                    userid = ptsearch.sUserID
                End If
                fm.Dispose()
            End If
        Else
            MessageBox.Show("Project Patron Not Found", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        Return userid
    End Function

    ''' <summary>
    ''' Same flow as LoadSearchUser, but it sets stOfficer and reads sOfficerID.
    ''' </summary>
    Public Shared Function LoadSearchOfficer() As String
        Dim userid = ""

        If IO.File.Exists(My.Application.Info.DirectoryPath & "\Patron\Patron.exe") Then
            Dim pModuleAssembly As System.Reflection.Assembly = _
               System.Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Patron\Patron.exe")

            ' Obtain a reference to a form type contained in the assembly. 
            Dim pObjectType As Type = _
                pModuleAssembly.GetType(pModuleAssembly.GetName.Name + ".FrmPTSearch")

            ' Create an instance of the loaded assembly's form.
            Dim ITF = GetType(ItfPatronSearch).IsAssignableFrom(pObjectType)

            If ITF = True Then
                Dim ptsearch As ItfPatronSearch = CType(Activator.CreateInstance(pObjectType), ItfPatronSearch)
                Dim fm As Form = ptsearch.getForm

                ptsearch.sSearchType = enumSearchType.stOfficer

                Dim rest = fm.ShowDialog()
                If rest = Windows.Forms.DialogResult.OK Then
                    userid = ptsearch.sOfficerID
                End If
                fm.Dispose()
            End If
        Else
            MessageBox.Show("Project Patron Not Found", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        Return userid
    End Function

    Public Shared Sub LoadRenewUser(ByVal userid As String)

        If IO.File.Exists(My.Application.Info.DirectoryPath & "\Patron\Patron.exe") Then
            Dim pModuleAssembly As System.Reflection.Assembly = _
               System.Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Patron\Patron.exe")

            ' Obtain a reference to a form type contained in the assembly. 
            Dim pObjectType As Type = _
                pModuleAssembly.GetType(pModuleAssembly.GetName.Name + ".FrmPTRenew")

            ' Create an instance of the loaded assembly's form.
            Dim ITF = GetType(ItfPatronRenew).IsAssignableFrom(pObjectType)

            If ITF = True Then
                Dim ptrenew As ItfPatronRenew = CType(Activator.CreateInstance(pObjectType), ItfPatronRenew)
                ' The patron ID is passed into getForm, so the form is built for that user before
                ' it is shown; the dialog result does not change anything here.
                Dim fm As Form = ptrenew.getForm(userid)

                Dim rest = fm.ShowDialog()
                If rest = Windows.Forms.DialogResult.OK Then
                End If
                fm.Dispose()

            End If
        Else
            MessageBox.Show("Project Patron Not Found", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Returns the userid it was given, whatever the dialog result, or unchanged when the
    ''' executable is missing.
    ''' </summary>
    Public Shared Function LoadPatronDeposit(ByVal userid As String) As String

        If IO.File.Exists(My.Application.Info.DirectoryPath & "\Patron\Patron.exe") Then
            Dim pModuleAssembly As System.Reflection.Assembly = _
               System.Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Patron\Patron.exe")

            ' Obtain a reference to a form type contained in the assembly. 
            Dim pObjectType As Type = _
                pModuleAssembly.GetType(pModuleAssembly.GetName.Name + ".FrmPTRefill")

            ' Create an instance of the loaded assembly's form.
            Dim ITF = GetType(ItfPatronDeposit).IsAssignableFrom(pObjectType)

            If ITF = True Then
                Dim ptdeposit As ItfPatronDeposit = CType(Activator.CreateInstance(pObjectType), ItfPatronDeposit)
                ' The deposit form is FrmPTRefill, built for the given user through
                ' ItfPatronDeposit.
                Dim fm As Form = ptdeposit.getForm(userid)

                Dim rest = fm.ShowDialog()
                If rest = Windows.Forms.DialogResult.OK Then
                End If
                fm.Dispose()
            End If
        Else
            MessageBox.Show("Project Patron Not Found", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        Return userid
    End Function

    ''' <summary>
    ''' Patronid defaults to "", which is still passed through to getForm.
    ''' </summary>
    Public Shared Sub LoadFrmPTMember(Optional ByVal Patronid As String = "")
        If IO.File.Exists(My.Application.Info.DirectoryPath & "\Patron\Patron.exe") Then
            Dim pModuleAssembly As System.Reflection.Assembly = _
               System.Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Patron\Patron.exe")

            ' Obtain a reference to a form type contained in the assembly. 
            Dim pObjectType As Type = _
                pModuleAssembly.GetType(pModuleAssembly.GetName.Name + ".FrmPTMember")

            ' Create an instance of the loaded assembly's form.
            Dim ITF = GetType(ItfPatronUser).IsAssignableFrom(pObjectType)

            If ITF = True Then
                Dim ptuser As ItfPatronUser = CType(Activator.CreateInstance(pObjectType), ItfPatronUser)
                ' This is the only method that catches errors from getForm or the dialog; they are
                ' shown in an error box instead of reaching the caller.
                Try
                    ' The form is opened in OpenMode.Update for the given patron.
                    Dim fm As Form = ptuser.getForm(OpenMode.Update, Patronid)



                    Dim rest = fm.ShowDialog()
                    If rest = Windows.Forms.DialogResult.OK Then
                    End If
                    fm.Dispose()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        Else
            MessageBox.Show("ไม่พบโมดูลงานจัดการสมาชิก", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

End Class
