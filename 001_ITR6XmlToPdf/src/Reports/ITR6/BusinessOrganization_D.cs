/*
 * Binds the business organisation layout, an embedded Crystal Reports file, to a strongly typed
 * class derived from ReportClass. It adds fixed resource names and five accessors that read the
 * report definition's sections by position. All rendering is inherited.
 * CachedBusinessOrganization_D creates instances for viewers.
 */
using System.ComponentModel;
using System.Resources;

namespace ITR6XmlToPdf.Reports.ITR6
{
    public class BusinessOrganization_D : CrystalDecisions.CrystalReports.Engine.ReportClass
    {
        public BusinessOrganization_D()
        {
        }
        /// <summary>
        /// Short name of the embedded .rpt layout that the base class loads. Assignments are
        /// discarded.
        /// </summary>
        public override string ResourceName
        {
            get
            {
                return "BusinessOrganization_D.rpt";
            }
            set
            {
            }
        }
        /// <summary>
        /// Fixed true; the setter does nothing.
        /// </summary>
        public bool NewGenerator
        {
            get
            {
                return true;
            }
            set
            {
            }
        }
        /// <summary>
        /// Namespace-prefixed path of the same embedded layout. It is constant and ignores writes.
        /// </summary>
        public string FullResourceName
        {
            get
            {
                return "ITR6XmlToPdf.Reports.ITR6.BusinessOrganization_D.rpt";
            }
            set
            {
            }
        }
        /// <summary>
        /// Section1 to Section5 read Sections[0] to Sections[4] in order. The attributes hide them
        /// from the property grid and from designer code generation. Reordering sections in the
        /// layout changes what each name returns, and removing one makes Section5 fail.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public CrystalDecisions.CrystalReports.Engine.Section Section1
        {
            get
            {
                return ((CrystalDecisions.CrystalReports.Engine.ReportDocument)(this)).ReportDefinition.Sections[0];
            }
        }
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section Section2
        {
            get
            {
                return ((CrystalDecisions.CrystalReports.Engine.ReportDocument)(this)).ReportDefinition.Sections[1];
            }
        }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public CrystalDecisions.CrystalReports.Engine.Section Section3
        {
            get
            {
                return ((CrystalDecisions.CrystalReports.Engine.ReportDocument)(this)).ReportDefinition.Sections[2];
            }
        }
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section Section4
        {
            get
            {
                return ((CrystalDecisions.CrystalReports.Engine.ReportDocument)(this)).ReportDefinition.Sections[3];
            }
        }
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section Section5
        {
            get
            {
                return ((CrystalDecisions.CrystalReports.Engine.ReportDocument)(this)).ReportDefinition.Sections[4];
            }
        }
    }
}
