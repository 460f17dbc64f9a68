/*
 * Binds the layout of the full ITR5 return of 2013-14 to a strongly typed class derived from ReportClass.
 */
namespace ITR6XmlToPdf
{
    public class crITR5 : CrystalDecisions.CrystalReports.Engine.ReportClass
    {
        public crITR5()
        {
        }
        /// <summary>
        /// Short file name of the .rpt layout. The empty setter makes it a constant.
        /// </summary>
        public override string ResourceName
        {
            get
            {
                return "crITR5.rpt";
            }
            set
            {
            }
        }
    }
}
