/*
 * Typed dataset behind the ITR-V summary (crITRV): one table, ITRV_DT, whose row frmReport fills
 * from a return. A columns hold name, PAN and address; B columns hold incomes, taxes and payments.
 */
using System.Data;

namespace ITR6XmlToPdf
{
    public class dsITRV : DataSet
    {
        public dsITRV()
        {
            DataSetName = "dsITRV";
            ITRV_DT = new ITRV_DTDataTable();
            Tables.Add(ITRV_DT);
        }

        public ITRV_DTDataTable ITRV_DT { get; }

        public class ITRV_DTDataTable : DataTable
        {
            public ITRV_DTDataTable() : base("ITRV_DT")
            {
                Columns.Add("ITRNo");
                Columns.Add("AssessmentYr");
                for (int i = 1; i <= 14; i++)
                    Columns.Add("B" + i);
                for (int i = 1; i <= 11; i++)
                    Columns.Add("A" + i);
                foreach (string name in new[] { "A12a", "A12b", "A13", "A14" })
                    Columns.Add(name);
            }

            public DataRow NewITRV_DTRow()
            {
                return NewRow();
            }
        }
    }
}
