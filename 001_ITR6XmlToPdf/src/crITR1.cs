/*
 * Binds the layout of the full ITR1 return of 2014-15 to a strongly typed class derived from ReportClass.
 */
namespace ITR6XmlToPdf
{
    public class crITR1 : CrystalDecisions.CrystalReports.Engine.ReportClass
    {
        public crITR1()
        {
        }
        /// <summary>
        /// Short file name of the .rpt layout. The empty setter makes it a constant.
        /// </summary>
        public override string ResourceName
        {
            get
            {
                return "crITR1.rpt";
            }
            set
            {
            }
        }
    }
}
