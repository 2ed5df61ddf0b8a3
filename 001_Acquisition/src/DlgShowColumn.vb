''' <summary>
''' Lets a user pick which acquisition columns to show and stores that choice for them. On OK,
''' getChecked turns the ticked boxes into one slash-delimited string. That string goes to the
''' acqRecord field along with the current user's ID, and the record's error text is read straight
''' after. If there is an error, a coded message box appears and the dialog stays open; otherwise
''' the dialog closes. Cancel closes without storing anything.
''' </summary>
Public Class DlgShowColumn
    ''' <summary>
    ''' One record object lives as long as the dialog, so the error read in btOK_Click comes from
    ''' the SHowColumn call made just before it.
    ''' </summary>
    Dim acqRecord As New ACQ_RECORD
    ''' <summary>
    ''' Second part of the error code shown in btOK_Click.
    ''' </summary>
    Dim formID As Integer = 304

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        ' The string is built fresh from the check boxes on every click, so a retry after an error
        ' sends the current ticks.
        Dim strUpdate As String = getChecked()

        ' GETError is only checked after this call, so the save must come before the error test
        ' below.
        acqRecord.SHowColumn(BelsaVik.Member.Users.UserID, strUpdate)
        ' Any non-empty error keeps the dialog open, so the ticked choice is not lost.
        If Not acqRecord.GETError = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "06", formID, 1, 1) & acqRecord.GETError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Me.Close()

    End Sub
    ''' <summary>
    ''' Builds the saved column list from the checked boxes. Each box adds its name without the
    ''' two-letter "ck" prefix, and every token sits between slashes. With only the two always-on
    ''' boxes checked, the result is "/AcqCode/Quantity/". Renaming a check box changes the token
    ''' that gets stored.
    ''' </summary>
    Public Function getChecked() As String
        ' Starting empty means each token brings its own leading slash and no token needs special
        ' handling for being first.
        Dim strShow As String = ""

        Dim strCh As String = "/"
        ' Token order follows these If blocks, not the on-screen layout.
        If ckType.Checked = True Then
            ' Substring(2) drops the first two characters, so "ckType" stores "Type" and "ckISN"
            ' stores "ISN".
            strShow = strShow & strCh & ckType.Name.Substring(2)
        End If
        If ckAcqCode.Checked = True Then
            strShow = strShow & strCh & ckAcqCode.Name.Substring(2)
        End If
        If ckPrio.Checked = True Then
            strShow = strShow & strCh & ckPrio.Name.Substring(2)
        End If
        If ckCreateDate.Checked = True Then
            strShow = strShow & strCh & ckCreateDate.Name.Substring(2)
        End If
        If ckCreateTime.Checked = True Then
            strShow = strShow & strCh & ckCreateTime.Name.Substring(2)
        End If
        If ckTitle.Checked = True Then
            strShow = strShow & strCh & ckTitle.Name.Substring(2)
        End If
        If ckAuthor.Checked = True Then
            strShow = strShow & strCh & ckAuthor.Name.Substring(2)
        End If
        If ckISN.Checked = True Then
            strShow = strShow & strCh & ckISN.Name.Substring(2)
        End If
        If ckLanguage.Checked = True Then
            strShow = strShow & strCh & ckLanguage.Name.Substring(2)
        End If
        If ckPublisher.Checked = True Then
            strShow = strShow & strCh & ckPublisher.Name.Substring(2)
        End If
        If ckYear.Checked = True Then
            strShow = strShow & strCh & ckYear.Name.Substring(2)
        End If
        If ckEdition.Checked = True Then
            strShow = strShow & strCh & ckEdition.Name.Substring(2)
        End If
        If ckUnit.Checked = True Then
            strShow = strShow & strCh & ckUnit.Name.Substring(2)
        End If
        If ckCopy.Checked = True Then
            strShow = strShow & strCh & ckCopy.Name.Substring(2)
        End If
        If ckExpiredate.Checked = True Then
            strShow = strShow & strCh & ckExpiredate.Name.Substring(2)
        End If
        If ckLocation.Checked = True Then
            strShow = strShow & strCh & ckLocation.Name.Substring(2)
        End If
        If ckReason.Checked = True Then
            strShow = strShow & strCh & ckReason.Name.Substring(2)
        End If
        If ckVendor.Checked = True Then
            strShow = strShow & strCh & ckVendor.Name.Substring(2)
        End If
        If ckCoverPrice.Checked = True Then
            strShow = strShow & strCh & ckCoverPrice.Name.Substring(2)
        End If
        If ckNetPrice.Checked = True Then
            strShow = strShow & strCh & ckNetPrice.Name.Substring(2)
        End If
        If ckQuantity.Checked = True Then
            strShow = strShow & strCh & ckQuantity.Name.Substring(2)
        End If
        If ckBudget.Checked = True Then
            strShow = strShow & strCh & ckBudget.Name.Substring(2)
        End If
        If ckUnitID.Checked = True Then
            strShow = strShow & strCh & ckUnitID.Name.Substring(2)
        End If
        If ckNote.Checked = True Then
            strShow = strShow & strCh & ckNote.Name.Substring(2)
        End If
        If ckCreateOfficer.Checked = True Then
            strShow = strShow & strCh & ckCreateOfficer.Name.Substring(2)
        End If
        ' The token is stored exactly as the name reads after the prefix: "UserSugget".
        If ckUserSugget.Checked = True Then
            strShow = strShow & strCh & ckUserSugget.Name.Substring(2)
        End If
        ' Short names keep their case and spelling: "ckONum" becomes "ONum" and "ckOEvi" becomes
        ' "OEvi".
        If ckONum.Checked = True Then
            strShow = strShow & strCh & ckONum.Name.Substring(2)
        End If
        If ckOEvi.Checked = True Then
            strShow = strShow & strCh & ckOEvi.Name.Substring(2)
        End If
        If ckINum.Checked = True Then
            strShow = strShow & strCh & ckINum.Name.Substring(2)
        End If
        If ckIEvi.Checked = True Then
            strShow = strShow & strCh & ckIEvi.Name.Substring(2)
        End If
        If ckReSource.Checked = True Then
            strShow = strShow & strCh & ckReSource.Name.Substring(2)
        End If
        If ckProcess.Checked = True Then
            strShow = strShow & strCh & ckProcess.Name.Substring(2)
        End If

        ' Closes the last token. With nothing checked, the result would be just "/".
        strShow = strShow & strCh

        ' Example: with only Type and Title ticked, the first block gives "/Type", then
        ' "/Type/Title", and the closing slash makes "/Type/Title/".
        Return strShow
    End Function

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        ' Closing here skips SHowColumn, so ticks changed in this session are not saved.
        Me.Close()
    End Sub
End Class
