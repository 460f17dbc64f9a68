/*
 * Binds the dividend distribution tax layout, an embedded Crystal Reports file, to a strongly
 * typed class. Loading, data binding, printing and export all come from ReportClass. The class
 * adds only fixed resource names and five accessors that reach the layout's sections by position.
 * CachedSchedule_DDT_2014_15 creates instances of it for viewers.
 */
using System.ComponentModel;
using System.Resources;

namespace ITR6XmlToPdf.Reports.ITR6_2014_15
{
    public class Schedule_DDT_2014_15 : CrystalDecisions.CrystalReports.Engine.ReportClass
    {
        public Schedule_DDT_2014_15()
        {
        }
        /// <summary>
        /// Short name of the embedded .rpt layout that the base class loads. The setter is empty,
        /// so assigning a different name has no effect.
        /// </summary>
        public override string ResourceName
        {
            get
            {
                return "Schedule_DDT_2014-15.rpt";
            }
            set
            {
            }
        }
        /// <summary>
        /// Always true, and any write is discarded.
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
        /// Namespace-prefixed path of the same embedded layout. Like ResourceName, it is a constant
        /// that ignores writes.
        /// </summary>
        public string FullResourceName
        {
            get
            {
                return "ITR6XmlToPdf.Reports.ITR6_2014-15.Schedule_DDT_2014-15.rpt";
            }
            set
            {
            }
        }
        /// <summary>
        /// Every section accessor indexes ReportDefinition.Sections by position, so Section1 is
        /// index 0 and Section5 is index 4. If the layout gains, loses or reorders sections, these
        /// names point at different sections or fail on a missing index. The two attributes hide
        /// the property from the property grid and keep the designer from writing it into generated
        /// code.
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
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
