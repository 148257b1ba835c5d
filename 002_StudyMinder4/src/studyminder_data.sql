-- Schema of studyminder_data.sdf (an SQLite file read through the SQL Server Compact stand-in in stubs/SqlServerCe).
-- Tables and columns follow the LINQ mapping classes (DatabaseModel.vb, LINQ_Schedule.vb); the declared types keep
-- their SQL Server Compact names, which SQLite maps to Int32, DateTime, Boolean, String and Byte() on reading.
-- Each ID is an identity key: INTEGER PRIMARY KEY AUTOINCREMENT. The seed file is made from this script (README.md).

CREATE TABLE [Schedule] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Kind] INT,
    [Type] INT,
    [StartDate] DATETIME,
    [EndDate] DATETIME,
    [AllDay] BIT,
    [Subject] NVARCHAR(100),
    [Location] NVARCHAR(100),
    [Description] NTEXT,
    [Status] INT,
    [Label] INT,
    [ResourceID] INT,
    [RecurrenceInfo] NTEXT,
    [OccurrenceCount] INT,
    [ReminderInfo] NTEXT,
    [ReminderTime] NVARCHAR(20),
    [ReminderSet] INT,
    [ClassID] INT,
    [TermID] INT,
    [DueDate] DATETIME,
    [Priority] NVARCHAR(10),
    [EstTime] NVARCHAR(20),
    [PercentComplete] NVARCHAR(10),
    [Done] BIT,
    [DateSet] BIT,
    [Score] NVARCHAR(10),
    [Total] NVARCHAR(10),
    [Grade] NVARCHAR(10),
    [AssignmentType] NVARCHAR(50),
    [TimeLeft] NVARCHAR(10),
    [GradePercent] NVARCHAR(10),
    [RTFDescription] NTEXT,
    [ScheduleTBD1] NVARCHAR(10),
    [ScheduleTBD2] NVARCHAR(100),
    [ScheduleTBD3] NVARCHAR(100)
);

CREATE TABLE [Terms] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [TermName] NVARCHAR(50) NOT NULL,
    [StartDate] DATETIME,
    [EndDate] DATETIME,
    [Deleted] BIT,
    [TermsTBD1] NVARCHAR(10),
    [TermsTBD2] NVARCHAR(100)
);

CREATE TABLE [Classes] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [TermID] INT,
    [ClassName] NVARCHAR(50),
    [Credits] INT,
    [BackColor] NVARCHAR(100),
    [ForeColor] NVARCHAR(100),
    [Notes] NVARCHAR(200),
    [Deleted] BIT,
    [ClassesTBD1] NVARCHAR(10),
    [ClassesTBD2] NVARCHAR(100)
);

CREATE TABLE [Resources] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [ResourceID] INT,
    [ResourceName] NVARCHAR(50),
    [Color] INT,
    [Image] VARBINARY(8000)
);
