-- The tests' catalogue: loaded afresh before each test.
INSERT INTO Settings VALUES (5, 2, 0, 1, 1, 'CAB2.0');
INSERT INTO Cats VALUES ('Maps', 30), ('Games', 90), ('Tools', 80), ('Web', 70), ('Music', 60), ('Office', 50), ('Themes', 40), ('School', 20);
INSERT INTO MainApps VALUES
 (1, 'Alpha', '1.0', 'Games', 1, '2009-01-01 00:00:00', 50, 'pics/missing.png', 4, 14, 3.5, 'Alpha Ltd', 'Freeware', '10 KB', 'WM 5', 'http://www.appcatalog.example/datafocx2009/alpha.htm', 'Alpha app', 'cabs/alpha.cab'),
 (2, 'Bravo', '1.1', 'Games', 1, '2009-02-01 00:00:00', 700, 'pics/icon.png', 4, 10, 2.5, 'Bravo Ltd', 'Freeware', '20 KB', 'WM 5', 'http://www.appcatalog.example/datafocx2009/bravo.htm', 'Bravo app', 'cabs/bravo.cab'),
 (3, 'Charlie', '1.2', 'Games', 1, '2009-03-01 00:00:00', 30, 'pics/icon.png', 0, 0, 0, 'Charlie Ltd', 'Freeware', '30 KB', 'WM 5', 'http://www.appcatalog.example/datafocx2009/charlie.htm', 'Charlie app', 'cabs/charlie.cab'),
 (4, 'Delta', '2.0', 'Games', 1, '2009-04-01 00:00:00', 400, 'pics/icon.png', 2, 10, 5, 'Delta Ltd', 'Freeware', '40 KB', 'WM 6', 'http://www.appcatalog.example/datafocx2009/delta.htm', 'Delta app', 'cabs/delta.cab'),
 (5, 'Echo', '1.0', 'Games', 1, '2009-05-01 00:00:00', 20, 'pics/icon.png', 1, 1, 1, 'Echo Ltd', 'Freeware', '50 KB', 'WM 6', 'http://www.appcatalog.example/datafocx2009/echo.htm', 'Echo app', 'www.appcatalog.example/datafocx2009/cabs/echo.cab'),
 (6, 'Foxtrot', '3.1', 'Games', 1, '2009-06-01 00:00:00', 100, 'pics/icon.png', 3, 9, 3, 'Foxtrot Ltd', 'Shareware', '60 KB', 'WM 6', 'http://www.appcatalog.example/datafocx2009/foxtrot.htm', 'Foxtrot app', 'http://www.appcatalog.example/datafocx2009/cabs/foxtrot.cab'),
 (7, 'Golf', '1.0', 'Games', 1, '2009-07-01 00:00:00', 10, 'pics/icon.png', 5, 20, 3.6667, 'Golf Ltd', 'Freeware', '120 KB', 'WM 6.1', 'http://www.appcatalog.example/datafocx2009/golf.htm', 'Golf on the go', 'cabs/golf.cab'),
 (8, 'Hidden', '9.9', 'Games', 0, '2011-01-01 00:00:00', 999, 'pics/icon.png', 1, 5, 5, 'Hidden Ltd', 'Freeware', '1 KB', 'WM 6', 'http://www.appcatalog.example/datafocx2009/hidden.htm', 'Golf withdrawn', 'cabs/hidden.cab'),
 (9, 'Toolbox', '1.0', 'Tools', 1, '2009-09-01 00:00:00', 5, 'pics/icon.png', 0, 0, 0, 'Tool Ltd', 'Freeware', '9 KB', 'WM 6', 'http://www.appcatalog.example/datafocx2009/tool.htm', 'Tools', 'cabs/tool.cab'),
 (10, 'Browser', '2.0', 'Web', 1, '2009-10-01 00:00:00', 5, 'pics/icon.png', 0, 0, 0, 'Web Ltd', 'Freeware', '9 KB', 'WM 6', 'http://www.appcatalog.example/datafocx2009/web.htm', 'Browse', 'cabs/web.cab'),
 (11, 'Player', '1.5', 'Music', 1, '2009-11-01 00:00:00', 5, 'pics/icon.png', 0, 0, 0, 'Music Ltd', 'Freeware', '9 KB', 'WM 6', 'http://www.appcatalog.example/datafocx2009/music.htm', 'Play', 'cabs/music.cab'),
 (12, 'Writer', '1.0', 'Office', 1, '2009-12-01 00:00:00', 5, 'pics/icon.png', 0, 0, 0, 'Office Ltd', 'Freeware', '9 KB', 'WM 6', 'http://www.appcatalog.example/datafocx2009/office.htm', 'Write', 'cabs/office.cab'),
 (13, 'Skin', '1.0', 'Themes', 1, '2010-01-01 00:00:00', 5, 'pics/icon.png', 0, 0, 0, 'Theme Ltd', 'Freeware', '9 KB', 'WM 6', 'http://www.appcatalog.example/datafocx2009/theme.htm', 'Look', 'cabs/theme.cab');
INSERT INTO AppComments VALUES
 ('Golf', 'Older comment', '2009-08-01 00:00:00', 'Ann', 'Leeds', 'Golf Ltd'),
 ('Golf', 'Newer comment', '2009-09-01 00:00:00', 'Bob', 'Cork', 'Golf Ltd'),
 ('Golf', 'Other author', '2009-10-01 00:00:00', 'Cat', 'York', 'Someone Else'),
 ('Delta', 'Other app', '2009-10-01 00:00:00', 'Dan', 'Bath', 'Delta Ltd');
