-- ITR6_1516.dll: the rules of ITR6 for assessment year 2015-16, which the wizard applies to the
-- workbook (Template\ITR6_Template_1516.xls) to write the return XML (checked by ITR6_1516.xsd).
-- Booleans hold Jet's values: true -1, false 0.

-- The sheets of the workbook, read by position: name, rows, last column, F(ixed) or V(ariable rows),
-- description, the first data row of a V sheet.
CREATE TABLE SheetNames (SheetName TEXT, Rows INTEGER, Cols INTEGER, FixedVar TEXT, Description TEXT, StartRow INTEGER);
INSERT INTO SheetNames VALUES ('General', 11, 2, 'F', 'General information and income', 2);
INSERT INTO SheetNames VALUES ('Details', 102, 4, 'V', 'Details of shareholders', 3);

-- One row per XML element with a value. Row 'Details' marks the columns of a V sheet; an element
-- with no sheet takes ExcelValue (its DefaultValue, or what the main form sets). SplitData
-- 'separator~n' keeps part n of the cell's text, e.g. '11' of '11 - Voluntarily ...'.
CREATE TABLE ITRMaster (Srno INTEGER, OrderNo INTEGER, ElementName TEXT, ParentName TEXT, SheetName TEXT,
  Row TEXT, Col TEXT, Validation TEXT, Mandatory TEXT, MinVal TEXT, MaxVal TEXT, ExcelValue TEXT,
  DefaultValue TEXT, ErrDesc TEXT, ErrRows TEXT, Pattern TEXT, Enum TEXT, SplitData TEXT);
INSERT INTO ITRMaster VALUES (1, 1, 'SWVersionNo', 'CreationInfo', '', '', '', 'STRING', 'TRUE', '', '10', NULL, '1.0', '', NULL, '', '', '');
INSERT INTO ITRMaster VALUES (2, 2, 'SWCreatedBy', 'CreationInfo', '', '', '', 'STRING', 'TRUE', '', '10', NULL, 'SW10001516', '', NULL, '', '', '');
INSERT INTO ITRMaster VALUES (3, 3, 'XMLCreationDate', 'CreationInfo', '', '', '', 'DATE', 'TRUE', '', '', NULL, '', '', NULL, '', '', '');
INSERT INTO ITRMaster VALUES (4, 4, 'IntermediaryCity', 'CreationInfo', '', '', '', 'STRING', 'FALSE', '', '50', NULL, '', '', NULL, 'NAME', '', '');
INSERT INTO ITRMaster VALUES (5, 5, 'FormName', 'Form_ITR6', '', '', '', 'STRING', 'TRUE', '', '5', NULL, 'ITR-6', '', NULL, '', '', '');
INSERT INTO ITRMaster VALUES (6, 6, 'AssessmentYear', 'Form_ITR6', 'General', '4', '2', 'INTEGER', 'TRUE', '', '4', NULL, '', '', NULL, '', '', '');
INSERT INTO ITRMaster VALUES (7, 7, 'PAN', 'OrgFirmInfo', 'General', '3', '2', 'STRING', 'TRUE', '', '10', NULL, '', '', NULL, 'PAN', '', '');
INSERT INTO ITRMaster VALUES (8, 8, 'DOI', 'OrgFirmInfo', 'General', '5', '2', 'DATE', 'TRUE', '1900-01-01', '2015-03-31', NULL, '', '', NULL, '', '', '');
INSERT INTO ITRMaster VALUES (9, 9, 'SurNameOrOrgName', 'AssesseeName', 'General', '2', '2', 'STRING', 'TRUE', '', '125', NULL, '', '', NULL, 'NAME', '', '');
INSERT INTO ITRMaster VALUES (10, 10, 'StateCode', 'Address', 'General', '6', '2', 'STRING', 'TRUE', '', '2', NULL, '', '', NULL, '', 'STATE', '');
INSERT INTO ITRMaster VALUES (11, 11, 'SurNameOrOrgName', 'AssesseeNamePO', 'General', '7', '2', 'STRING', 'TRUE', '', '125', NULL, '', '', NULL, 'NAME', '', '');
INSERT INTO ITRMaster VALUES (12, 12, 'ReturnFileSec', 'FilingStatus', 'General', '8', '2', 'STRING', 'TRUE', '', '3', NULL, '', '', NULL, 'RETSEC', '', ' - ~0');
INSERT INTO ITRMaster VALUES (13, 13, 'Name', 'ShareHolderInfo', 'Details', 'Details', '2', 'STRING', 'TRUE', '', '125', NULL, '', '', NULL, 'NAME', '', '');
INSERT INTO ITRMaster VALUES (14, 14, 'PAN', 'ShareHolderInfo', 'Details', 'Details', '3', 'STRING', 'TRUE', '', '10', NULL, '', '', NULL, 'PAN', '', '');
INSERT INTO ITRMaster VALUES (15, 15, 'Percentage', 'ShareHolderInfo', 'Details', 'Details', '4', 'UNSIGNEDDEC', 'TRUE', '', '6,2', NULL, '', '', NULL, 'PERCENT', '', '');
INSERT INTO ITRMaster VALUES (16, 16, 'GrossTotalIncome', 'PartB-TI', 'General', '9', '2', 'UNSIGNEDLONG', 'TRUE', '', '14', NULL, '', '', NULL, '', '', '');
INSERT INTO ITRMaster VALUES (17, 17, 'TotalIncome', 'PartB-TI', 'General', '11', '2', 'UNSIGNEDLONG', 'TRUE', '', '14', NULL, '', '', NULL, '', '', '');
INSERT INTO ITRMaster VALUES (18, 18, 'TotalChapVIADeductions', 'DeductionsUndSchVIA', 'General', '10', '2', 'UNSIGNEDLONG', 'FALSE', '', '14', NULL, '', '', NULL, '', '', '');

CREATE TABLE Pattern (PatternId TEXT, Pattern TEXT, IsEnum INTEGER, ErrMessages TEXT, CharNotAllowed TEXT,
  FirstCharAllowed TEXT, LastCharAllowed TEXT, GreaterThan TEXT, LessThan TEXT);
INSERT INTO Pattern VALUES ('PAN', '[A-Z]{5}[0-9]{4}[A-Z]', 0, 'Enter a valid PAN, e.g. AAACA1234F.', '', NULL, NULL, NULL, NULL);
INSERT INTO Pattern VALUES ('NAME', '', 0, 'Enter a valid name.', 'VBCRLF|DBLSPACE|TRIMSP|ALPHANUMSTARTEND', NULL, NULL, NULL, NULL);
INSERT INTO Pattern VALUES ('RETSEC', '11|12|13|14A', -1, 'Select section 11, 12, 13 or 14A.', '', NULL, NULL, NULL, NULL);
INSERT INTO Pattern VALUES ('PERCENT', 'FloatingPercentage', 0, 'Enter a percentage up to 100 with at most 2 decimals.', '', NULL, NULL, NULL, NULL);

CREATE TABLE Enum (EnumId TEXT, EnumVal TEXT);
INSERT INTO Enum VALUES ('STATE', '01'), ('STATE', '07'), ('STATE', '19'), ('STATE', '27'), ('STATE', '29'), ('STATE', '33');
CREATE TABLE EnumErrorMsg (EnumId TEXT, ErrMessages TEXT);
INSERT INTO EnumErrorMsg VALUES ('STATE', 'Select a valid state code (01, 07, 19, 27, 29 or 33).');

-- Where each element goes: the element (a table of the return) under its parent.
CREATE TABLE ParentMapping (ChildName TEXT, ParentName TEXT);
INSERT INTO ParentMapping VALUES ('CreationInfo', 'ITR6'), ('Form_ITR6', 'ITR6'), ('PartA_GEN1', 'ITR6'),
  ('OrgFirmInfo', 'PartA_GEN1'), ('AssesseeName', 'OrgFirmInfo'), ('Address', 'OrgFirmInfo'),
  ('PrincipalOfficer', 'PartA_GEN1'), ('AssesseeNamePO', 'PrincipalOfficer'), ('FilingStatus', 'PartA_GEN1'),
  ('ShareHolderDtls', 'ITR6'), ('ShareHolderInfo', 'ShareHolderDtls'), ('PartB-TI', 'ITR6'),
  ('DeductionsUndSchVIA', 'PartB-TI');

-- The namespace prefix of each table of the return; 'All' for the rest.
CREATE TABLE TableNameSpace (ElementName TEXT, Prefix TEXT);
INSERT INTO TableNameSpace VALUES ('ITR6', 'ITR6FORM'), ('All', 'ITRForm');

-- Checks across cells: UNIQUE (no two rows of a V sheet share the value of Col) or EXPRESSION (the
-- condition on element values, {Srno}, holds; otherwise element ErrSrno is in error).
CREATE TABLE SpecialValidation (ExpressionGroupId INTEGER, ValidationType TEXT, SheetName TEXT, Col INTEGER,
  StartRow INTEGER, Expression TEXT, ErrSrno INTEGER, ErrMessage TEXT);
INSERT INTO SpecialValidation VALUES (1, 'UNIQUE', 'Details', 3, 3, '', 14, 'PAN of each shareholder must be different.');
INSERT INTO SpecialValidation VALUES (2, 'EXPRESSION', '', NULL, NULL, '{18} <= {16}', 18, 'Deductions under Chapter VI-A cannot be more than Gross Total Income.');

-- The schedules (blocks under the form element) of the written XML, in order, for XMLOrdering1.
CREATE TABLE Schedules (SrNo INTEGER, ScheduleFinal TEXT);
INSERT INTO Schedules VALUES (1, 'ITRForm:CreationInfo'), (2, 'ITRForm:Form_ITR6'), (3, 'ITRForm:PartA_GEN1'),
  (4, 'ITRForm:ShareHolderDtls'), (5, 'ITRForm:PartB-TI');

-- Lines moved inside a schedule: ShiftElement goes just after ShiftAfter, in the block SeachInTo.
CREATE TABLE XMLOrdering1 (SrNo INTEGER, ScheduleId TEXT, SeachInTo TEXT, ShiftElement TEXT, ShiftAfter TEXT, MultipleRow TEXT, Repeat INTEGER);
INSERT INTO XMLOrdering1 VALUES (1, '5', '<ITRForm:PartB-TI>', '<ITRForm:TotalIncome>', '</ITRForm:DeductionsUndSchVIA>', 'N', 0);

-- Rules of the older ordering (XMLOrderingOld): the ElementStart..ElementEnd block before InsertBefore.
CREATE TABLE XMLOrdering (SrNo INTEGER, InsertBefore TEXT, ElementStart TEXT, ElementEnd TEXT, MultipleRow TEXT, Parent TEXT);
INSERT INTO XMLOrdering VALUES (1, '<ITRForm:TotalIncome>', '<ITRForm:DeductionsUndSchVIA>', '</ITRForm:DeductionsUndSchVIA>', 'N', '<ITRForm:PartB-TI>');

-- Tables that stand for a second element of the same name: the tag is renamed in the final XML.
CREATE TABLE DuplicateElement (SrNo INTEGER, DummyElement TEXT, ActualElement TEXT);
INSERT INTO DuplicateElement VALUES (1, 'ITRForm:AssesseeNamePO', 'ITRForm:AssesseeName');

-- Figures that must equal a formula of other cells: Excel works out Formula on SheetName, and the
-- cell of element Srno must hold the result.
CREATE TABLE EvaluateFormula (SrNo INTEGER, SheetName TEXT, Formula TEXT, TargetSrno INTEGER, ErrMessage TEXT);
INSERT INTO EvaluateFormula VALUES (1, 'General', '=B9-B10', 17, 'Total Income must be Gross Total Income less Deductions under Chapter VI-A.');
