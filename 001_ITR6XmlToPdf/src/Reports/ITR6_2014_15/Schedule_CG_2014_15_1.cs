/*
 * Binds the capital gains layout, an embedded Crystal Reports file, to a strongly typed class
 * derived from ReportClass. The layout has ten sections: three opening sections, five detail
 * sections, then two closing sections. Each has an accessor that indexes the report definition by
 * position. The base class does all rendering work. CachedSchedule_CG_2014_15_1 creates instances
 * when a viewer needs this page.
 */
using System.ComponentModel;
using System.Resources;

namespace ITR6XmlToPdf.Reports.ITR6_2014_15
{
    public class Schedule_CG_2014_15_1 : CrystalDecisions.CrystalReports.Engine.ReportClass
    {
        public Schedule_CG_2014_15_1()
        {
        }
        /// <summary>
        /// Short name of the embedded .rpt layout loaded by the base class. The empty setter means
        /// this name cannot be changed at runtime.
        /// </summary>
        public override string ResourceName
        {
            get
            {
                return "Schedule_CG_2014-15_1.rpt";
            }
            set
            {
            }
        }
        /// <summary>
        /// Constant true; assignments are silently dropped.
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
        /// Namespace-prefixed path to the same embedded layout. It is fixed and ignores writes.
        /// </summary>
        public string FullResourceName
        {
            get
            {
                return "ITR6XmlToPdf.Reports.ITR6_2014-15.Schedule_CG_2014-15_1.rpt";
            }
            set
            {
            }
        }
        /// <summary>
        /// Every accessor reads ReportDefinition.Sections at a hard-coded index. Both attributes
        /// hide it from the property grid and from designer serialization.
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section Section1
        {
            get
            {
                return ((CrystalDecisions.CrystalReports.Engine.ReportDocument)(this)).ReportDefinition.Sections[0];
            }
        }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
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
        /// <summary>
        /// The detail accessors follow directly after the three opening sections. DetailSection1 is
        /// Sections[3] and DetailSection3 is Sections[5], so DetailSectionN is at index N + 2.
        /// Adding or removing a section in the layout shifts every later index, and these names
        /// would then reach the wrong section.
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section DetailSection1
        {
            get
            {
                return ((CrystalDecisions.CrystalReports.Engine.ReportDocument)(this)).ReportDefinition.Sections[3];
            }
        }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public CrystalDecisions.CrystalReports.Engine.Section DetailSection2
        {
            get
            {
                return ((CrystalDecisions.CrystalReports.Engine.ReportDocument)(this)).ReportDefinition.Sections[4];
            }
        }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public CrystalDecisions.CrystalReports.Engine.Section DetailSection3
        {
            get
            {
                return ((CrystalDecisions.CrystalReports.Engine.ReportDocument)(this)).ReportDefinition.Sections[5];
            }
        }
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section DetailSection4
        {
            get
            {
                return ((CrystalDecisions.CrystalReports.Engine.ReportDocument)(this)).ReportDefinition.Sections[6];
            }
        }
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section DetailSection5
        {
            get
            {
                return ((CrystalDecisions.CrystalReports.Engine.ReportDocument)(this)).ReportDefinition.Sections[7];
            }
        }
        /// <summary>
        /// The closing sections come after the five detail sections, so Section4 is index 8 and
        /// Section5 is index 9. A layout with fewer than ten sections makes these accessors fail.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public CrystalDecisions.CrystalReports.Engine.Section Section4
        {
            get
            {
                return ((CrystalDecisions.CrystalReports.Engine.ReportDocument)(this)).ReportDefinition.Sections[8];
            }
        }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public CrystalDecisions.CrystalReports.Engine.Section Section5
        {
            get
            {
                return ((CrystalDecisions.CrystalReports.Engine.ReportDocument)(this)).ReportDefinition.Sections[9];
            }
        }
    }
}
