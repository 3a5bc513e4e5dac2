-- Schema of the site's SQLite database (src/App_Data/naija.db); start.sh creates it from this file.
CREATE TABLE UsersUpload (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Category TEXT, Style TEXT, Gender TEXT, Ethnic TEXT, Description TEXT,
    TodayDate TEXT, PicTitle TEXT, ProfileImage TEXT, UserName TEXT
);
CREATE TABLE Categories (ID INTEGER PRIMARY KEY AUTOINCREMENT, CategoryName TEXT NOT NULL);
INSERT INTO Categories (CategoryName) VALUES ('Wedding'), ('Casual'), ('Ceremonial'), ('Office');
