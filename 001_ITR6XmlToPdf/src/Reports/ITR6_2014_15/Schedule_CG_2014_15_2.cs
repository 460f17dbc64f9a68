/*
 * Binds the layout of the second capital gains page of ITR6 2014-15 to a strongly typed class derived from ReportClass.
 */
namespace ITR6XmlToPdf.Reports.ITR6_2014_15
{
    public class Schedule_CG_2014_15_2 : CrystalDecisions.CrystalReports.Engine.ReportClass
    {
        public Schedule_CG_2014_15_2()
        {
        }
        /// <summary>
        /// Short file name of the .rpt layout. The empty setter makes it a constant.
        /// </summary>
        public override string ResourceName
        {
            get
            {
                return "Schedule_CG_2014-15_2.rpt";
            }
            set
            {
            }
        }
    }
}
