-- The empty project database, database.sdf: a SQLite file in place of SQL Server Compact (see stubs/SqlServerCe).
-- Made from this file, in src: rm -f database.sdf && sqlite3 database.sdf < database.sql
-- Project holds the projects; Desc, the folder its readers read, is Path as the writers write it.
-- projects_list (the project selector, display column project) and Properties (the colour slots,
-- keyed by compound = the project's name) are its rows under the names their readers use. Colour
-- slots 1-10 are Face..Brown in the order ShowSelectedRecord reads them.
CREATE TABLE Project (Name TEXT, Desc TEXT AS (Path), Path TEXT, Face TEXT, Tool TEXT, Cyan TEXT, Yellow TEXT, Orange TEXT,
  Red TEXT, Blue TEXT, Green TEXT, Turquois TEXT, Brown TEXT);
CREATE VIEW projects_list AS SELECT Name AS project, * FROM Project;
CREATE VIEW Properties AS SELECT Name AS compound, Face AS highlightbackground, Tool AS highlightproperty,
  Cyan AS selection, Yellow AS selectionbackground, Orange AS inactiveselection, Red AS inactiveselectionbackground,
  Blue AS disabledtext, Green AS disabledtextbackground, Turquois AS caret, Brown AS tenthproperty FROM Project;
CREATE TRIGGER Properties_update INSTEAD OF UPDATE ON Properties BEGIN
  UPDATE Project SET Face = NEW.highlightbackground, Tool = NEW.highlightproperty, Cyan = NEW.selection,
    Yellow = NEW.selectionbackground, Orange = NEW.inactiveselection, Red = NEW.inactiveselectionbackground,
    Blue = NEW.disabledtext, Green = NEW.disabledtextbackground, Turquois = NEW.caret, Brown = NEW.tenthproperty
  WHERE Name = OLD.compound;
END;
CREATE TABLE Snippets (Snippet_Name TEXT);
