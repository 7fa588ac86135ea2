''' <summary>
''' Drives the Clone Folder page over HTTP against the running site and checks both the rendered
''' form and the rows a save writes to the database. xUnit shares one Site across the class but
''' builds a new class instance for each test, so the constructor inserts a fresh tree under its own
''' Top folder for every fact. Each save test posts the form through Site.PostBack and finds the
''' single new folder beside Servers with Clone. It then compares Tree, a text rendering of the
''' copy's folders, lists, sites, flags and permission rows, with the expected text.
''' </summary>
Public Class ClonefolderTests
    Implements IClassFixture(Of Site)

    Private ReadOnly site As Site
    ''' <summary>
    ''' A GUID in the site names keeps each fixture's sites apart from rows left by earlier runs,
    ''' while the leading A or B is what Tree reports.
    ''' </summary>
    Private ReadOnly unique As String = Guid.NewGuid().ToString()
    Private ReadOnly siteA, siteB, top, servers, linux As Long

    ''' <summary>
    ''' Puts two sites and a tree on site B into the database: under a top folder, the folder
    ''' Servers holds the password list Switches and the folder Linux, which propagates its
    ''' permissions and holds the password list Web. Each has a permission row.
    ''' </summary>
    Public Sub New(site As Site)
        Me.site = site
        siteA = site.Insert("INSERT INTO Sites (SiteLocation) VALUES (@p0)", "A" & unique)
        siteB = site.Insert("INSERT INTO Sites (SiteLocation) VALUES (@p0)", "B" & unique)
        ' Top has no parent, so a clone of Servers lands under it, which is where Clone looks.
        top = site.Insert("INSERT INTO Folders (FolderName, Description, SiteID) VALUES ('Top', '', @p0)", siteB)
        servers = site.Insert("INSERT INTO Folders (ParentID, FolderName, Description, SiteID) VALUES (@p0, 'Servers', 'All servers', @p1)", top, siteB)
        site.Insert("INSERT INTO Permissions (FolderID, UserID, Permission) VALUES (@p0, 'alice', 'Full')", servers)
        Dim switches = site.Insert("INSERT INTO PasswordLists (FolderID, PasswordList, Description, SiteID) VALUES (@p0, 'Switches', 'Core switches', @p1)", servers, siteB)
        site.Insert("INSERT INTO Permissions (PasswordListID, UserID, Permission) VALUES (@p0, 'bob', 'View')", switches)
        ' Only Linux propagates; the other folders take the column's default, which the expected
        ' trees show as 0.
        linux = site.Insert("INSERT INTO Folders (ParentID, FolderName, Description, SiteID, PropagatePermissions) VALUES (@p0, 'Linux', 'Linux hosts', @p1, 1)", servers, siteB)
        site.Insert("INSERT INTO Permissions (FolderID, UserID, Permission) VALUES (@p0, 'carol', 'Modify')", linux)
        Dim web = site.Insert("INSERT INTO PasswordLists (FolderID, PasswordList, Description, SiteID) VALUES (@p0, 'Web', 'Web servers', @p1)", linux, siteB)
        site.Insert("INSERT INTO Permissions (PasswordListID, UserID, Permission) VALUES (@p0, 'dave', 'View')", web)
    End Sub

    <Fact>
    Public Sub PageOpensWithWholeHeadScript()
        ' No FolderID is given, so the page renders with empty fields, yet it must still answer
        ' 200.
        Dim reply = site.Open()
        Assert.Equal(HttpStatusCode.OK, reply.StatusCode)
        ' Takes the script block that opens with function pageLoad and closes the head. An equal
        ' count of { and } is the check that the script came through whole.
        Dim script = Regex.Match(reply.Content.ReadAsStringAsync().Result, "<head.*?(<script type=""text/javascript"">\s*function pageLoad.*?</script>)\s*</head>", RegexOptions.Singleline).Groups(1).Value
        ' NavFrom is empty because the new client's session has stored no page.
        Assert.Contains("var NavFrom = '';", script)
        Assert.Contains("document.getElementById('FolderName').value = document.getElementById('OriginalFolderName').value;", script)
        Assert.Contains("document.getElementById('FolderDescription').value = document.getElementById('OriginalFolderDescription').value;", script)
        Assert.Contains("function updateStatus()", script)
        Assert.Equal(script.Count(Function(c) c = "{"c), script.Count(Function(c) c = "}"c))
    End Sub

    <Fact>
    Public Sub FormOpensForFolder()
        ' Servers is on site B and does not propagate. So B is preselected, both pairs of name and
        ' description boxes hold its values, and no alert or disabled control is rendered.
        Dim html = site.Open(servers).Content.ReadAsStringAsync().Result
        Assert.Matches("<option value=""" & siteA & """>A" & unique, html)
        Assert.Matches("<option selected=""selected"" value=""" & siteB & """>B" & unique, html)
        Assert.Matches("value=""Servers""[^>]*name=""FolderName""", html)
        Assert.Matches("value=""All servers""[^>]*name=""FolderDescription""", html)
        Assert.Matches("value=""Servers""[^>]*name=""OriginalFolderName""", html)
        Assert.Matches("value=""All servers""[^>]*name=""OriginalFolderDescription""", html)
        Assert.DoesNotContain("PropagatePermissionsAlert", html)
        Assert.DoesNotContain("disabled", html)
    End Sub

    <Fact>
    Public Sub FolderThatPropagatesLocksPermissions()
        ' Linux propagates, so the alert shows and all three PermissionsButton radios are
        ' disabled, with option 1 checked.
        Dim html = site.Open(linux).Content.ReadAsStringAsync().Result
        Assert.Contains("id=""PropagatePermissionsAlert""", html)
        Assert.Matches("id=""PermissionsButton_0"" type=""radio"" name=""PermissionsButton"" disabled=""disabled"" value=""1"" checked=""checked""", html)
        Assert.Equal(3, Regex.Matches(html, "name=""PermissionsButton"" disabled=""disabled""").Count)
    End Sub

    <Fact>
    Public Sub SaveClonesWholeTree()
        ' Chooses site A, cloning of lists and copied permissions. Every copy moves to A, keeps
        ' its source's permission rows, and Linux keeps its flag 1.
        Dim body = site.PostBack(servers, "SaveButton", "FolderName=Servers copy", "FolderDescription=Copied", "Sites=" & siteA, "CloneOptionsButton=1", "PermissionsButton=1").Content.ReadAsStringAsync().Result
        Dim copy = Clone()
        ' 'true' marks Save, the button that leaves the page.
        Assert.Contains("FolderSaved(" & copy & ", 'true', 1);", body)
        Assert.Equal(
            "folder Servers copy|Copied|A|0 [alice:Full]" & vbLf &
            "  list Switches|Core switches|A [bob:View]" & vbLf &
            "  folder Linux|Linux hosts|A|1 [carol:Modify]" & vbLf &
            "    list Web|Web servers|A [dave:View]" & vbLf, Tree(copy))
    End Sub

    <Fact>
    Public Sub SaveAndCloneAgainClonesFoldersForSignedInUser()
        ' Sites and FolderDescription are not overridden, so the rendered B and 'All servers' are
        ' posted back. Option 2 skips lists, and every folder gets a single Full row for admin,
        ' the name these requests are signed in as.
        Dim body = site.PostBack(servers, "SaveAddButton", "FolderName=Servers copy", "CloneOptionsButton=2", "PermissionsButton=2").Content.ReadAsStringAsync().Result
        Dim copy = Clone()
        Assert.Contains("FolderSaved(" & copy & ", 'false', 2);", body)
        Assert.Equal(
            "folder Servers copy|All servers|B|0 [admin:Full]" & vbLf &
            "  folder Linux|Linux hosts|B|1 [admin:Full]" & vbLf, Tree(copy))
    End Sub

    <Fact>
    Public Sub SaveWithoutPermissionsGivesNoRows()
        ' CloneOptionsButton posts its rendered checked value, which the expected lists show is
        ' the one that clones lists. Option 3 leaves every copy without permission rows.
        site.PostBack(servers, "SaveButton", "FolderName=Servers copy", "PermissionsButton=3")
        Assert.Equal(
            "folder Servers copy|All servers|B|0 []" & vbLf &
            "  list Switches|Core switches|B []" & vbLf &
            "  folder Linux|Linux hosts|B|1 []" & vbLf &
            "    list Web|Web servers|B []" & vbLf, Tree(Clone()))
    End Sub

    <Fact>
    Public Sub CancelAndEmptyFolderNameCloneNothing()
        ' AllowAutoRedirect is off, so the 302 and its Location header are seen directly.
        Dim reply = site.PostBack(servers, "CancelButton")
        Assert.Equal(HttpStatusCode.Found, reply.StatusCode)
        Assert.Equal("/", reply.Headers.Location.OriginalString)
        ' An empty FolderName fails validation, so Top still holds only Servers.
        site.PostBack(servers, "SaveButton", "FolderName=")
        Assert.Equal({CObj(servers)}, site.Query("SELECT FolderID FROM Folders WHERE ParentID = @p0", top))
    End Sub

    ''' <summary>The id of the one clone that stands beside Servers.</summary>
    Private Function Clone() As Long
        ' Assert.Single fails if the save made no copy or more than one.
        Return CLng(Assert.Single(site.Query("SELECT FolderID FROM Folders WHERE ParentID = @p0 AND FolderID <> @p1", top, servers)))
    End Function

    ''' <summary>
    ''' A folder's tree, a line a folder or password list: name|description|site (A or B)|propagates,
    ''' then its permission rows as [user:permission,...].
    ''' </summary>
    Private Function Tree(folderID As Object, Optional indent As String = "") As String
        ' substr keeps the first letter of SiteLocation, the A or B before the GUID. Describe
        ' appends the Sites join and the WHERE clause.
        Dim text = indent & "folder " & Describe("FolderName || '|' || Description || '|' || substr(SiteLocation, 1, 1) || '|' || PropagatePermissions FROM Folders", "FolderID", folderID)
        ' Ordering by id lists rows in the order they were inserted, which is the order the
        ' expected text follows.
        For Each listID In site.Query("SELECT PasswordListID FROM PasswordLists WHERE FolderID = @p0 ORDER BY PasswordListID", folderID)
            text &= indent & "  list " & Describe("PasswordList || '|' || Description || '|' || substr(SiteLocation, 1, 1) FROM PasswordLists", "PasswordListID", listID)
        Next
        For Each childID In site.Query("SELECT FolderID FROM Folders WHERE ParentID = @p0 ORDER BY FolderID", folderID)
            text &= Tree(childID, indent & "  ")
        Next
        Return text
    End Function

    Private Function Describe(selection As String, column As String, id As Object) As String
        ' selection ends with its FROM table, so the query reads SELECT columns FROM table JOIN
        ' Sites USING (SiteID) WHERE column = @p0.
        Dim row = site.Query("SELECT " & selection & " JOIN Sites USING (SiteID) WHERE " & column & " = @p0", id)(0)
        ' Permission rows are sorted by user, and a copy with no rows shows as [].
        Return row & " [" & String.Join(",", site.Query("SELECT UserID || ':' || Permission FROM Permissions WHERE " & column & " = @p0 ORDER BY UserID", id)) & "]" & vbLf
    End Function

End Class
