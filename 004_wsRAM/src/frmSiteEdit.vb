Imports ZenlaRixBusinessFramework

Public Class frmSiteEdit

    ''' <summary>
    ''' New sites keep this fresh GUID; PopulateForm replaces it with the stored one (Nothing for
    ''' none) so an update keeps the site's GUID.
    ''' </summary>
    Private gSiteGuid = Guid.NewGuid

    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub PopulateForm(intSiteID As Long)
        Try
            ' A site ID of 0 means a new site, so the fields stay blank.
            If intSiteID = 0 Then
                Exit Sub
            End If
            Dim dsOrganization = clseaSite.GetDataSet(intSiteID)
            ' Only the first row of the first table is read; if no row comes back, the error is
            ' shown, saving is disabled and the form stays open.
            Me.gSiteGuid = If(IsDBNull(dsOrganization.Tables(0).Rows(0).Item("SiteGUID")), Nothing, dsOrganization.Tables(0).Rows(0).Item("SiteGUID"))
            Me.txtName.Text = dsOrganization.Tables(0).Rows(0).Item("SiteName").ToString()
            Me.txtDescription.Text = dsOrganization.Tables(0).Rows(0).Item("SiteDescription").ToString()
            Me.txtNotes.Text = dsOrganization.Tables(0).Rows(0).Item("SiteNotes").ToString()
        Catch ex As Exception
            Me.btnSaveExit.Enabled = False
            MessageBox.Show("Error Populating Form " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' This method validates the Site Name
    ''' </summary>
    ''' <param name="strSiteName">Site Name string passed from caller.</param>
    ''' <returns>Returns true if the Site Name already exists, false if it does not exist.</returns>
    Private Function ValidateSiteName(strSiteName As String) As Boolean

        ValidateSiteName = False

        Dim sSiteID = clseaSite.GetIDInZone(ApplicationVariables.gZoneID, strSiteName, 0)

        ' Any positive ID means the name is already used in the current zone.
        If sSiteID <= 0 Then
            ValidateSiteName = False
        Else
            ValidateSiteName = True
        End If
    End Function

    Private Sub btnSaveExit_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveExit.Click
        Try

            ''Validate Site Name
            If String.IsNullOrWhiteSpace(txtName.Text) Or String.IsNullOrWhiteSpace(txtDescription.Text) Then
                ' Names or descriptions of only spaces are treated as empty.
                MsgBox("Site Name or Description is empty.", , "Data Error")
                Exit Sub
            End If

            ApplicationVariables.gSiteName = txtName.Text

            ' Only new sites are checked for a duplicate name.
            If ApplicationVariables.gSiteID = 0 Then
                ''Possibilities could be that a site in the zone with that name already exists
                If Not ValidateSiteName(txtName.Text) Then
                    'Call the insert method on the clseaSite class
                    clseaSite.Insert(txtName.Text.Trim, txtDescription.Text.Trim, txtNotes.Text.Trim, True, ApplicationVariables.gZoneID, Nothing, gSiteGuid, Nothing)
                    'Close the form
                    Me.Close()
                Else
                    ' The form stays open so the name can be changed.
                    MessageBox.Show("That Site already Exists")
                End If
            Else
                ''Call the update method on the clseaSite class
                clseaSite.Update(ApplicationVariables.gSiteID, txtName.Text.Trim(), txtDescription.Text.Trim.Trim, txtNotes.Text.Trim, True, ApplicationVariables.gZoneID, Nothing, gSiteGuid, Nothing)

                'Close the form
                Me.Close()
            End If

        Catch ex As Exception
            MessageBox.Show("Error Save/Exit " & ex.Message)
        End Try
    End Sub

    Private Sub frmSiteEdit_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        PopulateForm(ApplicationVariables.gSiteID)
    End Sub
End Class
