' Lets the user view and edit sync options and default region, zone and site values stored as
' key/value configuration rows. On load, the form reads each key through
' clsxConfigurations.GetValue on one open connection, inserts a default row for any key that comes
' back null or empty, and then copies the values into text boxes and check boxes. On save, it
' reads the controls back, rejects a non-numeric interval and substitutes the same defaults for
' empty text. It then writes every key with clsxConfigurations.Update and closes. Save only calls
' Update, so rows missing when the form opens are created by Load, not by Save.
Imports System.Data.SqlClient

Public Class frmSyncSettings

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Closes without writing anything, but rows that Load inserted stay in place.
        Me.Close()
    End Sub

    ''' <summary>
    ''' All reads and inserts share one connection, which the Using block disposes even if a call
    ''' throws.
    ''' </summary>
    Private Sub frmSyncSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim _defaultRegion As String
        Dim _defaultZone As String
        Dim _defaultSite As String

        Dim _enableSyncToHQ As String
        Dim _syncHQURL As String

        Dim _enableSyncContacts As String
        Dim _enableSyncUsers As String

        'Task ID 11101
        Dim _syncAppStart As String
        Dim _syncInterval As String

        Using cn As New SqlConnection(gConnectionString)
            cn.Open()

            ' Results are tested only with IsNullOrEmpty, so a missing key and a stored empty
            ' string are treated alike.
            _defaultRegion = clsxConfigurations.GetValue(cn, "DefaultRegion")
            _defaultZone = clsxConfigurations.GetValue(cn, "DefaultZone")
            _defaultSite = clsxConfigurations.GetValue(cn, "DefaultSite")

            _enableSyncToHQ = clsxConfigurations.GetValue(cn, "EnableSyncToHQ")
            _syncHQURL = clsxConfigurations.GetValue(cn, "SyncHQURL")

            _enableSyncContacts = clsxConfigurations.GetValue(cn, "EnableSyncContacts")
            _enableSyncUsers = clsxConfigurations.GetValue(cn, "EnableSyncUsers")

            _syncAppStart = clsxConfigurations.GetValue(cn, "SyncAppStart")
            _syncInterval = clsxConfigurations.GetValue(cn, "SyncInterval")

            If String.IsNullOrEmpty(_syncAppStart) = True Then
                ' Assigning the Boolean False to a String stores the text "False", and that text
                ' is what gets inserted. Likewise, the 0 below becomes "0".
                _syncAppStart = False
                clsxConfigurations.Insert(cn, "SyncAppStart", _syncAppStart, "Sync App Start")
            End If
            If String.IsNullOrEmpty(_syncInterval) = True Then
                _syncInterval = 0
                clsxConfigurations.Insert(cn, "SyncInterval", _syncInterval, "Sync Interval")
            End If

            'Tasks[6185] ADD-001 Default Configuration  Add new 3 configurations into AppSettings Table.
            If String.IsNullOrEmpty(_defaultRegion) = True Then
                _defaultRegion = "..."
                ' A default is inserted only for a key found empty, so a key that already has a
                ' value is never overwritten here.
                clsxConfigurations.Insert(cn, "DefaultRegion", _defaultRegion, "Default Region")
            End If
            If String.IsNullOrEmpty(_defaultRegion) = True Then
                _defaultRegion = "..."
                clsxConfigurations.Insert(cn, "DefaultRegion", _defaultRegion, "Default Region")
            End If
            If String.IsNullOrEmpty(_defaultZone) = True Then
                _defaultZone = "..."
                clsxConfigurations.Insert(cn, "DefaultZone", _defaultZone, "Default Zone")
            End If
            If String.IsNullOrEmpty(_defaultSite) = True Then
                _defaultSite = "..."
                clsxConfigurations.Insert(cn, "DefaultSite", _defaultSite, "Default Site")
            End If


            'Empty configuration
            If String.IsNullOrEmpty(_enableSyncToHQ) = True Then
                _enableSyncToHQ = False
                clsxConfigurations.Insert(cn, "EnableSyncToHQ", _enableSyncToHQ, "Enable Sync To HQ")
            End If
            If String.IsNullOrEmpty(_syncHQURL) = True Then
                _syncHQURL = "..."
                clsxConfigurations.Insert(cn, "SyncHQURL", _syncHQURL, "Sync HQ URL")
            End If

            If String.IsNullOrEmpty(_enableSyncContacts) = True Then
                _enableSyncContacts = False
                clsxConfigurations.Insert(cn, "EnableSyncContacts", _enableSyncContacts, "Enable Sync Contacts")
            End If
            If String.IsNullOrEmpty(_enableSyncUsers) = True Then
                _enableSyncUsers = False
                clsxConfigurations.Insert(cn, "EnableSyncUsers", _enableSyncUsers, "Enable Sync Users")
            End If

            cn.Close()
        End Using

        ' The controls are filled only after the connection is released.
        txtDefaultRegion.Text = _defaultRegion
        txtDefaultZone.Text = _defaultZone
        txtDefaultSite.Text = _defaultSite
        ' The Checked properties receive strings through VB conversion, so each stored value must
        ' read as a Boolean, such as "False" or "True". Otherwise the assignment throws and Load
        ' stops at that line.
        chkEnableSync.Checked = _enableSyncToHQ
        txtURL.Text = _syncHQURL
        chkSyncContacts.Checked = _enableSyncContacts
        chkSyncUsers.Checked = _enableSyncUsers
        chkSyncWhenAppStart.Checked = _syncAppStart
        ' Shows the interval text as stored, for example "0" right after it was first inserted.
        txtSyncInterval.Text = _syncInterval

    End Sub

    ''' <summary>
    ''' Reads every control, validates the interval, fills in defaults for empty text and writes all
    ''' keys back. The form closes only when every write succeeds.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' Any exception is shown in a message. The form stays open.
        Try
            Using cn As New SqlConnection(gConnectionString)
                cn.Open()

                Dim _defaultRegion As String
                Dim _defaultZone As String
                Dim _defaultSite As String

                Dim _enableSyncToHQ As String
                Dim _syncHQURL As String

                Dim _enableSyncContacts As String
                Dim _enableSyncUsers As String
                'Task ID 11101
                Dim _syncAppStart As String
                Dim _syncInterval As String

                'Task[6644][REQ-009] Create a new field ‘Default Region’ page under user setting.
                'Task[6644][REQ-009] Create a new field ‘Default Zone’ page under user setting.
                'Task[6644][REQ-009] Create a new field ‘Default Site’ page under user setting.
                _defaultRegion = txtDefaultRegion.Text
                _defaultZone = txtDefaultZone.Text
                _defaultSite = txtDefaultSite.Text

                ' Check boxes are saved as the text "True" or "False", which is the form Load
                ' converts back into Checked.
                _enableSyncToHQ = chkEnableSync.Checked
                _syncHQURL = txtURL.Text

                _enableSyncContacts = chkSyncContacts.Checked
                _enableSyncUsers = chkSyncUsers.Checked
                _syncAppStart = chkSyncWhenAppStart.Checked
                ' IsNumeric accepts text such as "1.5". That value passes the check below and is
                ' saved exactly as typed, with no rounding or conversion.
                _syncInterval = txtSyncInterval.Text

                ' Non-numeric interval text returns here before anything is written, and the form
                ' stays open. Empty text falls through and is saved as "0".
                If String.IsNullOrEmpty(_syncInterval) = False AndAlso IsNumeric(_syncInterval) = False Then
                    MessageBox.Show("Sync interval must be a number.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return
                End If

                If String.IsNullOrEmpty(_syncAppStart) = True Then
                    _syncAppStart = False
                End If
                ' Each Update is a separate call, and no transaction wraps them here. If a later
                ' call throws, the keys written before it keep their new values while the error
                ' message is shown.
                clsxConfigurations.Update(cn, "SyncAppStart", _syncAppStart, "Sync App Start")

                If String.IsNullOrEmpty(_syncInterval) = True Then
                    _syncInterval = "0"
                End If
                clsxConfigurations.Update(cn, "SyncInterval", _syncInterval, "Sync Interval")

                ' An emptied text box is saved as the same literal default that Load inserts.
                ' Clearing a field therefore resets it instead of storing an empty value.
                If String.IsNullOrEmpty(_defaultRegion) = True Then
                    _defaultRegion = "..."
                End If
                clsxConfigurations.Update(cn, "DefaultRegion", _defaultRegion, "Default Region")

                If String.IsNullOrEmpty(_defaultZone) = True Then
                    _defaultZone = "..."
                End If
                clsxConfigurations.Update(cn, "DefaultZone", _defaultZone, "Default Zone")

                If String.IsNullOrEmpty(_defaultSite) = True Then
                    _defaultSite = "..."
                End If
                clsxConfigurations.Update(cn, "DefaultSite", _defaultSite, "Default Site")

                'Empty configuration
                If String.IsNullOrEmpty(_enableSyncToHQ) = True Then
                    _enableSyncToHQ = False
                End If
                clsxConfigurations.Update(cn, "EnableSyncToHQ", _enableSyncToHQ, "Enable Sync To HQ")
                If String.IsNullOrEmpty(_syncHQURL) = True Then
                    _syncHQURL = "..."
                End If
                clsxConfigurations.Update(cn, "SyncHQURL", _syncHQURL, "Sync HQ URL")

                If String.IsNullOrEmpty(_enableSyncContacts) = True Then
                    _enableSyncContacts = False
                End If
                clsxConfigurations.Update(cn, "EnableSyncContacts", _enableSyncContacts, "Enable Sync Contacts")
                If String.IsNullOrEmpty(_enableSyncUsers) = True Then
                    _enableSyncUsers = False
                End If
                clsxConfigurations.Update(cn, "EnableSyncUsers", _enableSyncUsers, "Enable Sync Users")

                cn.Close()
            End Using

            ' Reached only when the connection opened and every Update returned without throwing.
            Me.Close()
        Catch ex As Exception
            ' The message also covers failures from opening the connection, not only from the
            ' Update calls.
            MessageBox.Show("Settings could not be saved: " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


    End Sub
End Class
