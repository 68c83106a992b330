-- The cabinet's database: drawers (Categories) and file folders (Filing_Cabinet, Category = the
-- drawer's name), with the saved queries the program reads as views. Built into VFC.dll and
-- Resources\VFC.mdb at build time (see the end of VirtualFilingCabinet.vbproj).
CREATE TABLE Categories (
    CategoryIndex INTEGER PRIMARY KEY AUTOINCREMENT,
    Category TEXT,
    MinIndex INTEGER,
    MaxIndex INTEGER,
    FolderColor TEXT,
    IconIndex INTEGER NOT NULL DEFAULT 0);

CREATE TABLE Filing_Cabinet (
    File_ID INTEGER PRIMARY KEY AUTOINCREMENT,
    File_Index TEXT,
    Name TEXT,
    Category TEXT,
    Keywords TEXT,
    Marked BOOLEAN NOT NULL DEFAULT 0,
    EFolder BOOLEAN NOT NULL DEFAULT 0);

-- A drawer's file folders follow its renaming and deletion (Categories.vb, Word_Generator.Checks.vb).
CREATE TRIGGER DrawerRenamed AFTER UPDATE OF Category ON Categories BEGIN
    UPDATE Filing_Cabinet SET Category = new.Category WHERE Category = old.Category; END;
CREATE TRIGGER DrawerDeleted AFTER DELETE ON Categories BEGIN
    DELETE FROM Filing_Cabinet WHERE Category = old.Category; END;

CREATE VIEW Filing_Cabinet_Drawers AS
    SELECT c.CategoryIndex, c.Category, c.MinIndex, c.MaxIndex, c.FolderColor, c.IconIndex,
        c.MinIndex || '-' || c.MaxIndex || ' ' || c.Category AS FullCategory, Count(f.File_ID) AS [Count]
    FROM Categories c LEFT JOIN Filing_Cabinet f ON f.Category = c.Category
    GROUP BY c.CategoryIndex ORDER BY c.MinIndex;

CREATE VIEW SearchText AS
    SELECT f.File_Index AS [Index], f.Name, f.Name || ': ' || ifnull(f.Keywords, '') AS FullText,
        f.Category, f.Keywords, c.FolderColor, c.MinIndex, c.MaxIndex, f.File_ID, f.Marked, f.EFolder, c.IconIndex
    FROM Filing_Cabinet f JOIN Categories c ON c.Category = f.Category
    ORDER BY CAST(f.File_Index AS INTEGER), f.File_Index;

CREATE VIEW FolderNames AS
    SELECT f.File_Index || ' - ' || f.Name AS FolderName, f.File_Index, f.Name,
        f.Name || ': ' || ifnull(f.Keywords, '') AS FullText, f.Category, f.Keywords,
        c.MinIndex, c.MaxIndex, c.FolderColor, c.IconIndex, f.File_ID, f.Marked
    FROM Filing_Cabinet f JOIN Categories c ON c.Category = f.Category
    ORDER BY CAST(f.File_Index AS INTEGER), f.File_Index;

CREATE VIEW Numerical AS
    SELECT f.File_Index AS [Index], f.Name, f.Category, c.FolderColor, f.Marked, f.File_ID
    FROM Filing_Cabinet f JOIN Categories c ON c.Category = f.Category
    ORDER BY CAST(f.File_Index AS INTEGER), f.File_Index;

CREATE VIEW Alphabetical AS
    SELECT f.File_Index AS [Index], f.Name, f.Category, c.FolderColor, f.Marked, f.File_ID
    FROM Filing_Cabinet f JOIN Categories c ON c.Category = f.Category
    ORDER BY f.Name;

CREATE VIEW AlphaCategorised AS
    SELECT f.Category, f.File_Index AS [Index], f.Name, c.FolderColor, f.Marked, f.File_ID
    FROM Filing_Cabinet f JOIN Categories c ON c.Category = f.Category
    ORDER BY c.MinIndex, f.Name;

CREATE VIEW NumerCategorised AS
    SELECT f.Category, f.File_Index AS [Index], f.Name, c.FolderColor, f.Marked, f.File_ID
    FROM Filing_Cabinet f JOIN Categories c ON c.Category = f.Category
    ORDER BY c.MinIndex, CAST(f.File_Index AS INTEGER), f.File_Index;
