''' <summary>
''' Adds (gLocationID = 0) or edits the location gLocationID. gSiteID and gLocationName preset the
''' site and the name of a new location; after a save gLocationID holds the location's ID.
''' </summary>
Public Class frmLocationEdit

    Private Sub PopulateSite()
        Try
            ' Binds the site combo: it displays SiteName, and its Value is the SiteID that
            ' PopulateForm presets and the save requires.
            Dim ds As DataSet = clseaSite.GetDataSet()
            cmbSite.DataSource = ds
            cmbSite.DisplayMember = "SiteName"
            cmbSite.ValueMember = "SiteID"
            cmbSite.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populate Combo " & ex.Message)
        End Try
    End Sub

    Private Sub cmbSite_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbSite.InitializeLayout
        ' Every column is hidden first, so only SiteName shows in the dropdown.
        For Each col As Infragistics.Win.UltraWinGrid.UltraGridColumn In e.Layout.Bands(0).Columns
            col.Hidden = True
        Next
        e.Layout.Bands(0).Columns("SiteName").Hidden = False
        e.Layout.Bands(0).Columns("SiteName").Header.Caption = "Site"
        e.Layout.Bands(0).Columns("SiteName").Width = 250
    End Sub

    Private Sub PopulateForm(ByVal lngLocationID As Long)
        Try
            ' A new location takes its name from gLocationName and its site from gSiteID; a
            ' gSiteID of 0 leaves no site selected.
            If lngLocationID = 0 Then
                txtName.Text = gLocationName
                If gSiteID <> 0 Then cmbSite.Value = gSiteID
                Exit Sub
            End If
            Dim ds As DataSet = clseaLocation.GetDataSet(lngLocationID)
            ' When no row matches the ID, every field stays empty.
            If ds.Tables(0).Rows.Count = 0 Then
                Exit Sub
            End If
            With ds.Tables(0).Rows(0)
                txtName.Text = .Item("LocationName").ToString
                txtDescription.Text = .Item("LocationDescription").ToString
                txtNotes.Text = .Item("LocationNotes").ToString
                ' A null SiteID leaves the combo empty, so the save then asks for a site.
                If Not IsDBNull(.Item("SiteID")) Then cmbSite.Value = CLng(.Item("SiteID"))
            End With
        Catch ex As Exception
            MessageBox.Show("Error Populating Form " & ex.Message)
        End Try
    End Sub

    Private Sub frmLocationEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The combo must be bound before PopulateForm sets its Value.
        PopulateSite()
        PopulateForm(gLocationID)
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnSaveExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveExit.Click
        Try
            If String.IsNullOrEmpty(txtName.Text.Trim) Then
                MsgBox("Location Name is empty.", , "Data Error")
                Exit Sub
            End If
            ' Unlike the company on a job, a site is required, so a location is never saved with
            ' site 0.
            If cmbSite.Value Is Nothing OrElse IsDBNull(cmbSite.Value) Then
                MsgBox("Select a Site.", , "Data Error")
                Exit Sub
            End If

            Dim lngSiteID As Long = CLng(cmbSite.Value)

            If gLocationID = 0 Then
                ' After an insert, gLocationID holds the new ID, which the caller reads. Both the
                ' insert and the update pass True as the last argument.
                gLocationID = clseaLocation.Insert(lngSiteID, txtName.Text.Trim, txtDescription.Text.Trim, txtNotes.Text.Trim, True)
            Else
                clseaLocation.Update(gLocationID, lngSiteID, txtName.Text.Trim, txtDescription.Text.Trim, txtNotes.Text.Trim, True)
            End If

            ' The form closes only after the save succeeds; an exception leaves it open.
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Error Save/Exit " & ex.Message)
        End Try
    End Sub

End Class
