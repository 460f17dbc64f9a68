-- ITR.dll: the forms that the wizard offers for each assessment year, and what each form needs.
-- Active holds Jet's true (-1). Paths are relative to the program's folder. The return is written
-- in Namespace; the text NamespaceToBeReplace1 and 2 is then taken out of it and NamespaceToBeReplace
-- becomes NamespaceReplace, so that every prefix is declared once, on the root.
CREATE TABLE ITR (
  SrNo INTEGER, FormNo TEXT, Assyear TEXT, Active INTEGER,
  TemplateName TEXT, SampleName TEXT, DllName TEXT, SchemaName TEXT,
  RootElement TEXT, RootElementId TEXT, Namespace TEXT,
  NamespaceToBeReplace TEXT, NamespaceToBeReplace1 TEXT, NamespaceToBeReplace2 TEXT, NamespaceReplace TEXT,
  FileNamePrefix TEXT, ExcelVersion TEXT, Description TEXT);
INSERT INTO ITR VALUES (1, 'ITR6', '2015-16', -1,
  'Template\ITR6_Template_1516.xls', 'Template\ITR6_Sample_1516.xls', 'ITR6_1516.dll', 'ITR6_1516.xsd',
  'ITR6', 'ITR6_Id', 'http://incometaxindiaefiling.gov.in/main',
  'xmlns:ITRETURN="http://incometaxindiaefiling.gov.in/main"',
  ' xmlns:ITRForm="http://incometaxindiaefiling.gov.in/main"', ' xmlns:ITR6FORM="http://incometaxindiaefiling.gov.in/main"',
  'xmlns:ITRETURN="http://incometaxindiaefiling.gov.in/main" xmlns:ITR6FORM="http://incometaxindiaefiling.gov.in/ITR6" xmlns:ITRForm="http://incometaxindiaefiling.gov.in/master"',
  'ITR6', '1.0', 'ITR-6: for companies other than companies claiming exemption under section 11.');
