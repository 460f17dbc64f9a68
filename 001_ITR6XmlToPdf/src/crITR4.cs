/*
 * Binds the layout of the full ITR4 return of 2014-15 to a strongly typed class derived from ReportClass.
 */
namespace ITR6XmlToPdf
{
    public class crITR4 : CrystalDecisions.CrystalReports.Engine.ReportClass
    {
        public crITR4()
        {
        }
        /// <summary>
        /// Short file name of the .rpt layout. The empty setter makes it a constant.
        /// </summary>
        public override string ResourceName
        {
            get
            {
                return "crITR4.rpt";
            }
            set
            {
            }
        }
    }
}
