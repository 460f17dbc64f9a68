-- ITR5.dll: where the XML to Excel conversion puts the elements of an ITR5 return (the tables are
-- those of ITR6.dll). The wizard has no Excel template of ITR5, so only the form's own rows are here.
CREATE TABLE SheetNames (SheetName TEXT, StartRow INTEGER);
INSERT INTO SheetNames VALUES ('General', 2);
CREATE TABLE ITRMaster (Name TEXT, PValue TEXT, Message TEXT, ColumnNo TEXT, RowNo TEXT, ExcelSheet TEXT,
  Mandatory TEXT, OrderNo INTEGER, Code TEXT, ValidationValue TEXT);
INSERT INTO ITRMaster VALUES
  ('ITR5', '', '', NULL, NULL, '', 'Yes', 1, '6', NULL),
  ('Form_ITR5', '6', '', NULL, NULL, 'General', 'Yes', 2, '6.2', NULL),
  ('AssessmentYear', '6.2', 'Assessment Year', '2', '4', 'General', 'Yes', 3, NULL, NULL);
CREATE TABLE Enum (EnumName TEXT, Value TEXT, ValueInExcel TEXT);
