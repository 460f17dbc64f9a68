/*
 * Parses a caret-delimited text statement into three DataTables, one each for parts A, B and C,
 * and collects them in a DataSet. The constructor runs the steps in a fixed order. First it splits
 * every line and finds the line range of each part by matching exact section heading text. Then it
 * reads the financial year from a fixed field and fills each table from its range. The fill steps
 * depend on the limits and the financial year already being set, so reordering the constructor
 * calls breaks them.
 */
using System;
using System.Data;
using System.Collections.Generic;

namespace TextToExcel.Lib
{
    [Serializable]
    public class ProcessText
    {
        int financialYear;
        /// <summary>
        /// Each array holds [first, last] indexes into AllLinesArray for one part, both inclusive.
        /// </summary>
        int[] partALimits, partBLimits, partCLimits;

        /// <summary>
        /// One entry per input line read so far, each being that line split on '^'.
        /// </summary>
        private List<string[]> allLinesArray;
        DataTable partADataTable, partBDataTable, partCDataTable;
        DataSet partABCDataSet;


        public int FinancialYear
        {
            get
            {
                return financialYear;
            }
            set
            {
                financialYear = value;
            }
        }

        public int[] PartALimits
        {
            get
            {
                return partALimits;
            }
            set
            {
                partALimits = value;
            }
        }

        public int[] PartBLimits
        {
            get
            {
                return partBLimits;
            }
            set
            {
                partBLimits = value;
            }
        }

        public int[] PartCLimits
        {
            get
            {
                return partCLimits;
            }
            set
            {
                partCLimits = value;
            }
        }

        public List<string[]> AllLinesArray
        {
            get
            {
                return allLinesArray;
            }
            set
            {
                allLinesArray = value;
            }
        }

        public DataTable PartADataTable
        {
            get
            {
                return partADataTable;
            }
            set
            {
                partADataTable = value;
            }
        }

        public DataTable PartBDataTable
        {
            get
            {
                return partBDataTable;
            }
            set
            {
                partBDataTable = value;
            }
        }

        public DataTable PartCDataTable
        {
            get
            {
                return partCDataTable;
            }
            set
            {
                partCDataTable = value;
            }
        }

        public DataSet PartABCDataSet
        {
            get
            {
                return partABCDataSet;
            }
            set
            {
                partABCDataSet = value;
            }
        }

        public ProcessText(string[] allLines)
        {
            int i = 0;

            // The limits start at zero, so a heading that is never found leaves its bound at 0.
            PartALimits = new int[2];
            PartBLimits = new int[2];
            PartCLimits = new int[2];
            AllLinesArray = new List<string[]>();


            i = SetLimitsAndListArray(allLines, i);

            SetFinancialYear();

            FillPartA();
            FillPartB();
            FillPartC();

            SetPartABCDataSet();


        }

        void SetPartABCDataSet()
        {
            // Tables are added in A, B, C order, which is the order the exporter turns them into
            // sheets.
            PartABCDataSet = new DataSet("PartABC");
            PartABCDataSet.Tables.Add(PartADataTable);
            PartABCDataSet.Tables.Add(PartBDataTable);
            PartABCDataSet.Tables.Add(PartCDataTable);
        }

        /// <summary>
        /// i is incremented before the heading checks, so a heading at list index k stores k+1, the
        /// line after it. An end limit of i-2 is the line just before the next heading. Example:
        /// Part A heading at index 10 and Part B heading at index 40 give PartALimits = [11, 39]
        /// and PartBLimits[0] = 41.
        /// </summary>
        int SetLimitsAndListArray(string[] allLines, int i)
        {
            foreach (string line in allLines)
            {
                i++;

                AllLinesArray.Add(line.Split('^'));

                #region setting limits 
                //for setting limits
                if (line.Split('^').Length >= 2)
                {
                    if (line.Split('^')[1] == "PART A - Details of Tax Deducted at Source")
                    {
                        PartALimits[0] = i;
                    }
                    if (line.Split('^')[1] == "PART B - Details of Tax Collected at Source")
                    {
                        PartALimits[1] = i - 2;
                        PartBLimits[0] = i;
                    }
                    if (line.Split('^')[1] == "PART C - Details of Tax Paid (other than TDS or TCS)")
                    {
                        PartBLimits[1] = i - 2;
                        PartCLimits[0] = i;
                    }
                    if (line.Split('^')[1] == "PART D - Details of Paid Refund")
                    {
                        PartCLimits[1] = i - 2;
                        // Reading stops at the Part D heading, so no later lines are added to
                        // AllLinesArray.
                        break;
                    }
                }
                #endregion
            }
            return i;
        }

        void SetFinancialYear()
        {
            // Uses the fourth line's fourth field and keeps the text before the first '-', so
            // "2015-16" gives 2015. Non-numeric text makes Convert.ToInt32 throw out of the
            // constructor.
            string[] line = AllLinesArray[3];
            FinancialYear = Convert.ToInt32(line[3].Split('-')[0]);
        }

        void FillPartA()
        {
            PartADataTable = new DataTable("PartA");
            PartADataTable.Columns.Add("TANDeductor");
            PartADataTable.Columns.Add("DeductorName");
            PartADataTable.Columns.Add("Unique TDS No.");
            PartADataTable.Columns.Add("FinancialYear");
            PartADataTable.Columns.Add("TotalTaxDeducted");
            PartADataTable.Columns.Add("Amount");

            // sno is the serial number the next row must carry. Only lines whose first field
            // equals it, as "1", "2", "3" and so on, become rows. Other lines in the range are
            // skipped, and a gap in the numbering means no later line matches.
            int sno = 1;
            for (int i = PartALimits[0]; i <= PartALimits[1]; i++)
            {
                string[] line = AllLinesArray[i];
                if (line[0] == Convert.ToString(sno))
                {
                    sno++;
                    // Field 2 goes to TANDeductor, field 1 to DeductorName and field 9 to
                    // TotalTaxDeducted. The two columns with no source field get "--".
                    PartADataTable.Rows.Add(line[2], line[1], "--", FinancialYear, line[9], "--");
                }
            }
        }

        void FillPartB()
        {
            PartBDataTable = new DataTable("PartB");
            PartBDataTable.Columns.Add("TANDeductor");
            PartBDataTable.Columns.Add("DeductorName");
            PartBDataTable.Columns.Add("Unique TDS No.");
            PartBDataTable.Columns.Add("FinancialYear");
            PartBDataTable.Columns.Add("TotalTaxDeducted");
            PartBDataTable.Columns.Add("Amount");

            int sno = 1;
            for (int i = PartBLimits[0]; i <= PartBLimits[1]; i++)
            {
                string[] line = AllLinesArray[i];
                if (line[0] == Convert.ToString(sno))
                {
                    sno++;
                    // Part B lines are read with the same field positions as Part A.
                    PartBDataTable.Rows.Add(line[2], line[1], "--", FinancialYear, line[9], "--");
                }
            }
        }

        void FillPartC()
        {
            PartCDataTable = new DataTable("PartC");

            PartCDataTable.Columns.Add("BSRCode");
            PartCDataTable.Columns.Add("DateOfDeposite");
            PartCDataTable.Columns.Add("SerialNumOfChallan");
            PartCDataTable.Columns.Add("TypeOfPayment");
            PartCDataTable.Columns.Add("Amount");

            int sno = 1;
            for (int i = PartCLimits[0]; i <= PartCLimits[1]; i++)
            {
                string[] line = AllLinesArray[i];
                if (line[0] == Convert.ToString(sno))
                {
                    sno++;

                    // Part C uses another layout. Fields 8, 9 and 10 fill the challan columns,
                    // field 2 fills TypeOfPayment and field 7 fills Amount.
                    PartCDataTable.Rows.Add(line[8], line[9], line[10], line[2], line[7]);
                }
            }
        }
    }
}
