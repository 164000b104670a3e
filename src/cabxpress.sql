-- The catalogue database (cabxpress): the tables and columns the program reads and writes.
CREATE TABLE Settings (Loggedon int, Adamnt int, Adrnd int, Proopt smallint, Adtime int, Status nvarchar(50));
CREATE TABLE Cats (Cat nvarchar(100), Noof int);
CREATE TABLE MainApps (Recno int PRIMARY KEY, Title nvarchar(100), Version nvarchar(50), Cat nvarchar(100), Visible int, Subdate datetime, Downloads int, Pic nvarchar(200), Rating int, Ratingamnt int, Actualrating float, Author nvarchar(100), License nvarchar(100), Cabsize nvarchar(50), Platform nvarchar(100), Weblink nvarchar(200), Description nvarchar(4000), Cablink nvarchar(200));
CREATE TABLE AppComments (Appname nvarchar(100), Comment nvarchar(1000), Subdate datetime, Name nvarchar(100), City nvarchar(100), Author nvarchar(100));
CREATE TABLE Comments (Email nvarchar(100), Comment nvarchar(300));
CREATE TABLE Brokenlink (Title nvarchar(100), Author nvarchar(100), Comment nvarchar(200));
