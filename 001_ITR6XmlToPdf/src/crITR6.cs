/*
 * Binds the layout of the full ITR6 return of 2013-14 to a strongly typed class derived from ReportClass.
 */
namespace ITR6XmlToPdf
{
    public class crITR6 : CrystalDecisions.CrystalReports.Engine.ReportClass
    {
        public crITR6()
        {
        }
        /// <summary>
        /// Short file name of the .rpt layout. The empty setter makes it a constant.
        /// </summary>
        public override string ResourceName
        {
            get
            {
                return "crITR6.rpt";
            }
            set
            {
            }
        }
    }
}
