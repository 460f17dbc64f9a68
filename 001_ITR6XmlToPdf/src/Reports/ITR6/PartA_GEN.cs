/*
 * Binds the Part A general-information layout, an embedded Crystal Reports file, to a strongly
 * typed class derived from ReportClass. Its six sections are three opening sections, one detail
 * section, and two closing sections. Each is reached by a fixed index into the report definition.
 * CachedPartA_GEN creates instances for viewers.
 */
using System.ComponentModel;
using System.Resources;

namespace ITR6XmlToPdf.Reports.ITR6
{
    public class PartA_GEN : CrystalDecisions.CrystalReports.Engine.ReportClass
    {
        public PartA_GEN()
        {
        }
        /// <summary>
        /// Short name of the embedded .rpt layout that the base class loads. Assignments go
        /// nowhere.
        /// </summary>
        public override string ResourceName
        {
            get
            {
                return "PartA_GEN.rpt";
            }
            set
            {
            }
        }
        /// <summary>
        /// Constant true, with an empty setter.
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
        /// Full namespace path of the same embedded layout resource. It is read-only in effect.
        /// </summary>
        public string FullResourceName
        {
            get
            {
                return "ITR6XmlToPdf.Reports.ITR6.PartA_GEN.rpt";
            }
            set
            {
            }
        }
        /// <summary>
        /// Accessors read ReportDefinition.Sections at fixed positions. The attributes keep them
        /// out of the property grid and out of designer-generated code.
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
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section Section3
        {
            get
            {
                return ((CrystalDecisions.CrystalReports.Engine.ReportDocument)(this)).ReportDefinition.Sections[2];
            }
        }
        /// <summary>
        /// The single detail section is index 3, right after the three opening sections at 0 to 2.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public CrystalDecisions.CrystalReports.Engine.Section DetailSection1
        {
            get
            {
                return ((CrystalDecisions.CrystalReports.Engine.ReportDocument)(this)).ReportDefinition.Sections[3];
            }
        }
        /// <summary>
        /// Section4 and Section5 are indexes 4 and 5. Inserting a second detail section in the
        /// layout would shift both, and they would then reach the wrong section.
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section Section4
        {
            get
            {
                return ((CrystalDecisions.CrystalReports.Engine.ReportDocument)(this)).ReportDefinition.Sections[4];
            }
        }
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section Section5
        {
            get
            {
                return ((CrystalDecisions.CrystalReports.Engine.ReportDocument)(this)).ReportDefinition.Sections[5];
            }
        }
    }
}
