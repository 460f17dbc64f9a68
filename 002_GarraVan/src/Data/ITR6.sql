-- ITR6.dll: where the XML to Excel conversion puts each element of an ITR6 return in the latest
-- Excel template. Code is an element's place in the return ("6" the form, "6.3" a child of it ...),
-- PValue the code of its parent; a value's cell is RowNo, ColumnNo of ExcelSheet, RowNo 'Details'
-- for the columns of a sheet that holds one record a row. ValidationValue names the Enum whose
-- ValueInExcel the cell gets in place of the XML's value.
CREATE TABLE SheetNames (SheetName TEXT, StartRow INTEGER);
INSERT INTO SheetNames VALUES ('General', 2), ('Details', 3);

CREATE TABLE ITRMaster (Name TEXT, PValue TEXT, Message TEXT, ColumnNo TEXT, RowNo TEXT, ExcelSheet TEXT,
  Mandatory TEXT, OrderNo INTEGER, Code TEXT, ValidationValue TEXT);
INSERT INTO ITRMaster VALUES
  ('ITR6', '', '', NULL, NULL, '', 'Yes', 1, '6', NULL),
  ('Form_ITR6', '6', '', NULL, NULL, 'General', 'Yes', 2, '6.2', NULL),
  ('AssessmentYear', '6.2', 'Assessment Year', '2', '4', 'General', 'Yes', 3, NULL, NULL),
  ('PartA_GEN1', '6', '', NULL, NULL, 'General', 'Yes', 4, '6.3', NULL),
  ('OrgFirmInfo', '6.3', '', NULL, NULL, 'General', 'Yes', 5, '6.3.1', NULL),
  ('PAN', '6.3.1', 'PAN', '2', '3', 'General', 'Yes', 6, NULL, NULL),
  ('DOI', '6.3.1', 'Date of Incorporation', '2', '5', 'General', 'Yes', 7, NULL, NULL),
  ('AssesseeName', '6.3.1', '', NULL, NULL, 'General', 'Yes', 8, '6.3.1.1', NULL),
  ('SurNameOrOrgName', '6.3.1.1', 'Name of the Company', '2', '2', 'General', 'Yes', 9, NULL, NULL),
  ('Address', '6.3.1', '', NULL, NULL, 'General', 'Yes', 10, '6.3.1.2', NULL),
  ('StateCode', '6.3.1.2', 'State Code', '2', '6', 'General', 'Yes', 11, NULL, NULL),
  ('PrincipalOfficer', '6.3', '', NULL, NULL, 'General', 'Yes', 12, '6.3.2', NULL),
  ('AssesseeName', '6.3.2', '', NULL, NULL, 'General', 'Yes', 13, '6.3.2.1', NULL),
  ('SurNameOrOrgName', '6.3.2.1', 'Name of the Principal Officer', '2', '7', 'General', 'Yes', 14, NULL, NULL),
  ('FilingStatus', '6.3', '', NULL, NULL, 'General', 'Yes', 15, '6.3.3', NULL),
  ('ReturnFileSec', '6.3.3', 'Return filed under section', '2', '8', 'General', 'Yes', 16, NULL, 'RETSEC'),
  ('ShareHolderDtls', '6', '', NULL, NULL, 'Details', 'No', 17, '6.4', NULL),
  ('ShareHolderInfo', '6.4', '', NULL, NULL, 'Details', 'No', 18, '6.4.1', NULL),
  ('Name', '6.4.1', 'Name of the shareholder', '2', 'Details', 'Details', 'Yes', 19, NULL, NULL),
  ('PAN', '6.4.1', 'PAN', '3', 'Details', 'Details', 'Yes', 20, NULL, NULL),
  ('Percentage', '6.4.1', 'Percentage of shares held', '4', 'Details', 'Details', 'Yes', 21, NULL, NULL),
  ('PartB-TI', '6', '', NULL, NULL, 'General', 'Yes', 22, '6.5', NULL),
  ('GrossTotalIncome', '6.5', 'Gross Total Income', '2', '9', 'General', 'Yes', 23, NULL, NULL),
  ('DeductionsUndSchVIA', '6.5', '', NULL, NULL, 'General', 'No', 24, '6.5.1', NULL),
  ('TotalChapVIADeductions', '6.5.1', 'Deductions under Chapter VI-A', '2', '10', 'General', 'No', 25, NULL, NULL),
  ('TotalIncome', '6.5', 'Total Income', '2', '11', 'General', 'Yes', 26, NULL, NULL);

CREATE TABLE Enum (EnumName TEXT, Value TEXT, ValueInExcel TEXT);
INSERT INTO Enum VALUES
  ('RETSEC', '11', '11 - Voluntarily on or before the due date u/s 139(1)'),
  ('RETSEC', '12', '12 - Voluntarily after the due date u/s 139(4)'),
  ('RETSEC', '13', '13 - In response to notice u/s 142(1)'),
  ('RETSEC', '14A', '14A - Revised return u/s 139(5)');
