-- Schema and first rows of the bundled database Quotes.sdfa (an SQLite file for the SQL Server
-- Compact stand-in in stubs/). Rebuild it with: sqlite3 Quotes.sdfa < Quotes.sql
CREATE TABLE Post (ID INTEGER PRIMARY KEY, post_author INTEGER, post_date DATETIME, post_content NTEXT, type NVARCHAR(20), author_name NVARCHAR(100), author_image NVARCHAR(500), special NVARCHAR(500), Fav INTEGER, FavDate DATETIME, Seen INTEGER, SeenDate DATETIME);
CREATE TABLE Authors (term_id INTEGER PRIMARY KEY, name NVARCHAR(100), slug NVARCHAR(100), profile_image_url NVARCHAR(500));
CREATE TABLE Tracks (ID INTEGER PRIMARY KEY, Name NVARCHAR(100), DwnURL NVARCHAR(500), Full_URL NVARCHAR(500), Description NVARCHAR(500));
CREATE TABLE Settings (Name NVARCHAR(50) PRIMARY KEY, Value NVARCHAR(500));
INSERT INTO Post (ID, post_author, post_date, post_content, type, author_name, author_image, special) VALUES (1, 1, '2026-11-01 08:00:00', 'إنما الأعمال بالنيات', 'text', 'الشيخ أحمد', 'http://www.quotes-site.example/img/ahmad.jpg', '');
INSERT INTO Settings (Name, Value) VALUES ('Notify_PerMin', '10');
INSERT INTO Settings (Name, Value) VALUES ('Pause_Time', '1');
INSERT INTO Settings (Name, Value) VALUES ('Startup', '1');
INSERT INTO Settings (Name, Value) VALUES ('Authors', '1,2');
INSERT INTO Settings (Name, Value) VALUES ('Track_ID', '1');
