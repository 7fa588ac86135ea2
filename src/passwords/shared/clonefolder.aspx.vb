''' <summary>
''' Code-behind of ~/passwords/shared/clonefolder.aspx: opens the Clone Folder form for the folder
''' that the query string's FolderID names, and clones that folder's tree of nested folders and
''' password lists.
''' </summary>
Public Class passwords_shared_clonefolder
    Inherits Page
    Implements IRequiresSessionState

    Protected litHead As Literal
    Protected RadCodeBlock1 As Telerik.Web.UI.RadCodeBlock
    Protected Head1 As HtmlHead
    Protected RadScriptManager1 As Telerik.Web.UI.RadScriptManager
    Protected RadToolTipManager1 As Telerik.Web.UI.RadToolTipManager
    Protected RadAjaxManager1 As Telerik.Web.UI.RadAjaxManager
    Protected MainPanel As Telerik.Web.UI.RadAjaxPanel
    Protected Image2 As Image
    Protected RadTabStrip1 As Telerik.Web.UI.RadTabStrip
    Protected RadMultiPage1 As Telerik.Web.UI.RadMultiPage
    Protected FolderDetailsPage As Telerik.Web.UI.RadPageView
    Protected Label12 As Label
    Protected Sites As Telerik.Web.UI.RadComboBox
    Protected Label1 As Label
    Protected FolderName As TextBox
    Protected Label3 As Label
    Protected FolderDescription As TextBox
    Protected CloneOptionsButton As RadioButtonList
    Protected ManageFolderPermissionsDiv As HtmlGenericControl
    Protected PermissionsButton As RadioButtonList
    Protected PropagatePermissionsAlert As HtmlGenericControl
    Protected Image17 As Image
    Protected StatusLabel As Label
    Protected loadingImage1 As Image
    Protected WithEvents SaveButton As LinkButton
    Protected WithEvents SaveAddButton As LinkButton
    Protected WithEvents CancelButton As LinkButton
    Protected HiddenSelectedTreeNode As TextBox
    Protected RequiredFieldValidator1 As RequiredFieldValidator
    Protected ValidationSummary1 As ValidationSummary
    ''' <summary>
    ''' OriginalFolderName and OriginalFolderDescription hold the loaded name and description a
    ''' second time. The head script that the tests check copies them back into FolderName and
    ''' FolderDescription.
    ''' </summary>
    Protected OriginalFolderName As TextBox
    Protected OriginalFolderDescription As TextBox
    Protected form1 As HtmlForm

    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Loading runs only on the first GET. On a postback the controls keep their posted and
        ' view-state values, so reloading here would overwrite what the user typed before
        ' SaveButton_Click reads it.
        If IsPostBack Then Return
        Using connection = OpenConnection()
            Sites.DataTextField = "SiteLocation"
            Sites.DataValueField = "SiteID"
            Sites.DataSource = Query(connection, "SELECT SiteID, SiteLocation FROM Sites ORDER BY SiteLocation")
            Sites.DataBind()
            ' FolderID comes straight from the query string. When it is missing it binds as NULL,
            ' and when it matches no folder the loop runs zero times, so the form opens with the
            ' site list filled and the text boxes empty.
            For Each folder As DataRow In Query(connection, "SELECT FolderName, Description, SiteID, PropagatePermissions FROM Folders WHERE FolderID = @p0", Request.QueryString("FolderID")).Rows
                Sites.SelectedValue = folder("SiteID").ToString()
                FolderName.Text = folder("FolderName").ToString()
                FolderDescription.Text = folder("Description").ToString()
                OriginalFolderName.Text = FolderName.Text
                OriginalFolderDescription.Text = FolderDescription.Text
                ' A folder that propagates its permissions keeps "Clone current permissions".
                PropagatePermissionsAlert.Visible = CBool(folder("PropagatePermissions"))
                ' The user cannot change the permissions option of a propagating folder; it stays
                ' as rendered.
                PermissionsButton.Enabled = Not PropagatePermissionsAlert.Visible
            Next
        End Using
    End Sub

    Protected Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click, SaveAddButton.Click
        ' A failed validation, such as an empty FolderName, returns before any connection is
        ' opened, so nothing is cloned.
        If Not IsValid Then Return
        Dim folderID As Object
        ' Every insert of the tree runs inside this one transaction, which is committed only after
        ' CloneFolder returns. If CloneFolder throws, Commit is never reached.
        Using connection = OpenConnection(), transaction = connection.BeginTransaction()
            ' Rows(0) expects the folder to exist; with no matching row it throws before any
            ' insert.
            Dim original = Query(connection, "SELECT ParentID, PropagatePermissions FROM Folders WHERE FolderID = @p0", Request.QueryString("FolderID")).Rows(0)
            ' The copy takes the original's ParentID, so it stands beside the original. It also
            ' keeps the original's PropagatePermissions flag, while its name and description come
            ' from the form.
            folderID = CloneFolder(connection, Request.QueryString("FolderID"), original("ParentID"), FolderName.Text, FolderDescription.Text, original("PropagatePermissions"))
            transaction.Commit()
        End Using
        ' Save leaves the page; Save & Clone Again stays on it for another clone.
        Dim redirect = If(sender Is SaveButton, "true", "false")
        ' For example, a new id 42 saved with Save and permissions option 1 emits FolderSaved(42,
        ' 'true', 1); which runs in the browser when the page loads.
        ClientScript.RegisterStartupScript(Me.GetType(), "FolderSaved", String.Format("FolderSaved({0}, '{1}', {2});", folderID, redirect, PermissionsButton.SelectedValue), True)
    End Sub

    Protected Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        Dim navigatedFrom = CStr(Session("NavigatedFrom"))
        ' With nothing stored in the session, the user goes to the application root.
        Response.Redirect(If(String.IsNullOrEmpty(navigatedFrom), "~/", navigatedFrom))
    End Sub

    ''' <summary>
    ''' Copies the folder with the given name and description under parentID, then, under the copy,
    ''' its password lists when CloneOptionsButton is "1", and its nested folders at every depth.
    ''' Every copy gets the site chosen in Sites and the permissions chosen in PermissionsButton.
    ''' </summary>
    Private Function CloneFolder(connection As DbConnection, folderID As Object, parentID As Object, name As Object, description As Object, propagatePermissions As Object) As Object
        ' The folder is inserted first because its new id is the parent of every list and child
        ' copied below. SELECT last_insert_rowid() after the INSERT hands that id to
        ' ExecuteScalar.
        Dim newFolderID = Execute(connection, "INSERT INTO Folders (ParentID, FolderName, Description, SiteID, PropagatePermissions) VALUES (@p0, @p1, @p2, @p3, @p4); SELECT last_insert_rowid()", parentID, name, description, Sites.SelectedValue, propagatePermissions)
        ' Permissions are copied per original row: folder permissions here, and list permissions
        ' inside the loop below.
        ClonePermissions(connection, "FolderID", folderID, newFolderID)
        If CloneOptionsButton.SelectedValue = "1" Then
            For Each list As DataRow In Query(connection, "SELECT PasswordListID, PasswordList, Description FROM PasswordLists WHERE FolderID = @p0", folderID).Rows
                Dim newListID = Execute(connection, "INSERT INTO PasswordLists (FolderID, PasswordList, Description, SiteID) VALUES (@p0, @p1, @p2, @p3); SELECT last_insert_rowid()", newFolderID, list("PasswordList"), list("Description"), Sites.SelectedValue)
                ClonePermissions(connection, "PasswordListID", list("PasswordListID"), newListID)
            Next
        End If
        ' Children are read from the original folderID, while the copies go under newFolderID. The
        ' copies made by this call therefore never turn up in this query, and the recursion ends
        ' when the original tree runs out of children.
        For Each folder As DataRow In Query(connection, "SELECT FolderID, FolderName, Description, PropagatePermissions FROM Folders WHERE ParentID = @p0", folderID).Rows
            CloneFolder(connection, folder("FolderID"), newFolderID, folder("FolderName"), folder("Description"), folder("PropagatePermissions"))
        Next
        ' Only the top call's id is used, by SaveButton_Click; the ids returned by the recursive
        ' calls are ignored.
        Return newFolderID
    End Function

    ''' <summary>Gives a copy, named by column ("FolderID" or "PasswordListID"), its permission rows.</summary>
    Private Sub ClonePermissions(connection As DbConnection, column As String, originalID As Object, copyID As Object)
        ' Option 1 duplicates every row of the original with the copy's id. Option 2 gives the
        ' signed-in user one Full row. Any other value, such as 3, adds no rows.
        Select Case PermissionsButton.SelectedValue
            Case "1"
                Execute(connection, "INSERT INTO Permissions (" & column & ", UserID, Permission) SELECT @p0, UserID, Permission FROM Permissions WHERE " & column & " = @p1", copyID, originalID)
            Case "2"
                Execute(connection, "INSERT INTO Permissions (" & column & ", UserID, Permission) VALUES (@p0, @p1, 'Full')", copyID, User.Identity.Name)
        End Select
    End Sub

    Private Shared Function OpenConnection() As DbConnection
        ' Both the provider and the connection string come from the "Passwords" entry in
        ' configuration.
        Dim settings = ConfigurationManager.ConnectionStrings("Passwords")
        Dim connection = DbProviderFactories.GetFactory(settings.ProviderName).CreateConnection()
        connection.ConnectionString = settings.ConnectionString
        connection.Open()
        Return connection
    End Function

    Private Shared Function Query(connection As DbConnection, sql As String, ParamArray values As Object()) As DataTable
        Dim table As New DataTable()
        ' Loading all rows into a DataTable closes the reader before returning, so CloneFolder can
        ' run inserts while it loops over the returned rows.
        Using command = CreateCommand(connection, sql, values), reader = command.ExecuteReader()
            table.Load(reader)
        End Using
        Return table
    End Function

    Private Shared Function Execute(connection As DbConnection, sql As String, ParamArray values As Object()) As Object
        Using command = CreateCommand(connection, sql, values)
            ' ExecuteScalar gives the first column of the first row. For INSERT ... SELECT
            ' last_insert_rowid() that is the new id.
            Return command.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Binds values(0), values(1), ... to @p0, @p1, ...; Nothing binds as NULL.</summary>
    Private Shared Function CreateCommand(connection As DbConnection, sql As String, values As Object()) As DbCommand
        Dim command = connection.CreateCommand()
        command.CommandText = sql
        For index = 0 To values.Length - 1
            Dim parameter = command.CreateParameter()
            ' Parameters are named by position, so the SQL must use @p0, @p1, ... in the order the
            ' values are passed. For example, Query(c, "... WHERE FolderID = @p0", id) binds id as
            ' @p0.
            parameter.ParameterName = "@p" & index
            ' A missing query-string value arrives as Nothing and is sent as SQL NULL.
            parameter.Value = If(values(index), DBNull.Value)
            command.Parameters.Add(parameter)
        Next
        Return command
    End Function

End Class
