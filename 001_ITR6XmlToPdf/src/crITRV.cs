/*
 * Binds the layout of the one-page ITR-V acknowledgement, bound to dsITRV to a strongly typed class derived from ReportClass.
 */
namespace ITR6XmlToPdf
{
    public class crITRV : CrystalDecisions.CrystalReports.Engine.ReportClass
    {
        public crITRV()
        {
        }
        /// <summary>
        /// Short file name of the .rpt layout. The empty setter makes it a constant.
        /// </summary>
        public override string ResourceName
        {
            get
            {
                return "crITRV.rpt";
            }
            set
            {
            }
        }
    }
}
