-- Schema of the site's SQLite database (src/App_Data/naija.db); start.sh creates it from this file.
CREATE TABLE UsersUpload (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Category TEXT, Style TEXT, Gender TEXT, Ethnic TEXT, Description TEXT,
    TodayDate TEXT, PicTitle TEXT, ProfileImage TEXT, UserName TEXT
);
CREATE TABLE Categories (ID INTEGER PRIMARY KEY AUTOINCREMENT, CategoryName TEXT NOT NULL);
INSERT INTO Categories (CategoryName) VALUES ('Wedding'), ('Casual'), ('Ceremonial'), ('Office');
-- Accounts, as Mono's SqliteMembershipProvider reads and writes them.
CREATE TABLE Users (
    pId UNIQUEIDENTIFIER PRIMARY KEY, Username TEXT NOT NULL, ApplicationName TEXT NOT NULL,
    Email TEXT, Comment TEXT, Password TEXT NOT NULL, PasswordQuestion TEXT, PasswordAnswer TEXT,
    IsApproved BOOLEAN DEFAULT 1, IsLockedOut BOOLEAN DEFAULT 0, CreationDate DATETIME,
    LastActivityDate DATETIME, LastLoginDate DATETIME, LastPasswordChangedDate DATETIME,
    LastLockedOutDate DATETIME, FailedPasswordAttemptCount INTEGER DEFAULT 0,
    FailedPasswordAttemptWindowStart DATETIME, FailedPasswordAnswerAttemptCount INTEGER DEFAULT 0,
    FailedPasswordAnswerAttemptWindowStart DATETIME, UNIQUE (Username, ApplicationName)
);
CREATE TABLE Styles (ID INTEGER PRIMARY KEY AUTOINCREMENT, StyleName TEXT NOT NULL);
INSERT INTO Styles (StyleName) VALUES ('Agbada'), ('Buba and Sokoto'), ('Iro and Buba'), ('Gele'), ('Kaftan'), ('Isiagu');
CREATE TABLE Genders (ID INTEGER PRIMARY KEY AUTOINCREMENT, GenderName TEXT NOT NULL);
INSERT INTO Genders (GenderName) VALUES ('Female'), ('Male');
CREATE TABLE EthnicGroups (ID INTEGER PRIMARY KEY AUTOINCREMENT, EthnicName TEXT NOT NULL);
INSERT INTO EthnicGroups (EthnicName) VALUES ('Yoruba'), ('Igbo'), ('Hausa'), ('Edo'), ('Efik'), ('Ijaw');
CREATE TABLE Profiles (
    ID INTEGER PRIMARY KEY AUTOINCREMENT, FirstName TEXT, LastName TEXT, Gender TEXT,
    CompanyName TEXT, Location TEXT, ProfileImage TEXT, UserName TEXT
);
CREATE TABLE Products (ID INTEGER PRIMARY KEY AUTOINCREMENT, ProductName TEXT, Description TEXT, Price NUMERIC);
