CREATE TABLE Sites (
    SiteID INTEGER PRIMARY KEY,
    SiteLocation TEXT NOT NULL
);

CREATE TABLE Folders (
    FolderID INTEGER PRIMARY KEY,
    ParentID INTEGER REFERENCES Folders (FolderID),  -- NULL at the top
    FolderName TEXT NOT NULL,
    Description TEXT,
    SiteID INTEGER NOT NULL REFERENCES Sites (SiteID),
    PropagatePermissions INTEGER NOT NULL DEFAULT 0  -- 1: down to all nested folders and password lists
);

CREATE TABLE PasswordLists (
    PasswordListID INTEGER PRIMARY KEY,
    FolderID INTEGER NOT NULL REFERENCES Folders (FolderID),
    PasswordList TEXT NOT NULL,
    Description TEXT,
    SiteID INTEGER NOT NULL REFERENCES Sites (SiteID)
);

-- Each row is for a folder or for a password list.
CREATE TABLE Permissions (
    PermissionID INTEGER PRIMARY KEY,
    FolderID INTEGER REFERENCES Folders (FolderID),
    PasswordListID INTEGER REFERENCES PasswordLists (PasswordListID),
    UserID TEXT NOT NULL,
    Permission TEXT NOT NULL  -- 'View', 'Modify' or 'Full'
);
