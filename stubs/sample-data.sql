-- Sample catalogue for the start command's database stand-in.
INSERT INTO Settings VALUES (0, 2, 0, 1, 3, 'CAB2.0');
INSERT INTO Cats VALUES ('Games', 90), ('Utilities', 80), ('Internet', 70), ('Multimedia', 60), ('Office', 50), ('Themes', 40), ('Navigation', 30), ('Education', 20);
INSERT INTO MainApps VALUES
 (1, 'Solitaire', '1.2', 'Games', 1, '2009-01-10 00:00:00', 120, 'pics/icon1.png', 4, 14, 3.5, 'Deck Works', 'Freeware', '120 KB', 'Windows Mobile 5,6', 'http://www.appcatalog.example/datafocx2009/authors/deckworks.htm', 'A classic card game.', 'cabs/sample.cab'),
 (2, 'Chess', '2.0', 'Games', 1, '2009-02-11 00:00:00', 300, 'pics/icon2.png', 4, 10, 2.5, 'Board Co', 'Freeware', '340 KB', 'Windows Mobile 6', 'http://www.appcatalog.example/datafocx2009/authors/boardco.htm', 'Chess against the phone.', 'http://www.appcatalog.example/datafocx2009/cabs/sample.cab'),
 (3, 'Sudoku', '1.0', 'Games', 1, '2009-03-12 00:00:00', 45, 'pics/icon1.png', 0, 0, 0, 'Grid Labs', 'Freeware', '80 KB', 'Windows Mobile 5,6', 'http://www.appcatalog.example/datafocx2009/authors/gridlabs.htm', 'Number puzzles.', 'cabs/sample.cab'),
 (4, 'Mines', '1.1', 'Games', 1, '2009-04-13 00:00:00', 80, 'pics/icon2.png', 2, 10, 5, 'Grid Labs', 'Freeware', '60 KB', 'Windows Mobile 6', 'http://www.appcatalog.example/datafocx2009/authors/gridlabs.htm', 'Find the mines.', 'cabs/sample.cab'),
 (5, 'Tetra', '3.0', 'Games', 1, '2009-05-14 00:00:00', 510, 'pics/icon1.png', 3, 12, 4, 'Block Soft', 'Shareware', '200 KB', 'Windows Mobile 5,6', 'http://www.appcatalog.example/datafocx2009/authors/blocksoft.htm', 'Falling blocks.', 'cabs/sample.cab'),
 (6, 'Snake', '1.0', 'Games', 1, '2009-06-15 00:00:00', 15, 'pics/icon2.png', 1, 3, 3, 'Block Soft', 'Freeware', '40 KB', 'Windows Mobile 6', 'http://www.appcatalog.example/datafocx2009/authors/blocksoft.htm', 'Eat and grow.', 'cabs/sample.cab'),
 (7, 'Backgammon', '1.4', 'Games', 1, '2009-07-16 00:00:00', 220, 'pics/icon1.png', 5, 20, 4, 'Board Co', 'Freeware', '150 KB', 'Windows Mobile 5,6', 'http://www.appcatalog.example/datafocx2009/authors/boardco.htm', 'Dice and checkers.', 'cabs/sample.cab'),
 (8, 'Old Poker', '0.9', 'Games', 0, '2009-08-17 00:00:00', 5, 'pics/icon2.png', 0, 0, 0, 'Deck Works', 'Freeware', '90 KB', 'Windows Mobile 5', 'http://www.appcatalog.example/datafocx2009/authors/deckworks.htm', 'Withdrawn.', 'cabs/sample.cab'),
 (9, 'Task Manager', '2.1', 'Utilities', 1, '2009-09-18 00:00:00', 700, 'pics/icon1.png', 6, 27, 4.5, 'Tool Shed', 'Freeware', '70 KB', 'Windows Mobile 5,6', 'http://www.appcatalog.example/datafocx2009/authors/toolshed.htm', 'See and close running programs.', 'cabs/sample.cab'),
 (10, 'Web Reader', '1.0', 'Internet', 1, '2009-10-19 00:00:00', 60, 'pics/icon2.png', 1, 4, 4, 'Net Folk', 'Freeware', '110 KB', 'Windows Mobile 6', 'http://www.appcatalog.example/datafocx2009/authors/netfolk.htm', 'Feeds on the go.', 'cabs/sample.cab');
INSERT INTO AppComments VALUES
 ('Solitaire', 'Great time killer.', '2009-02-01 00:00:00', 'Ann', 'Leeds', 'Deck Works'),
 ('Solitaire', 'Works on my phone.', '2009-03-01 00:00:00', 'Bob', 'Cork', 'Deck Works');
