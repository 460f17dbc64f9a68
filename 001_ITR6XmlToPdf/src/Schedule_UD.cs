/*
 * Binds the unabsorbed depreciation layout, an embedded Crystal Reports file, to a strongly typed
 * ReportClass. It sits in the root ITR6XmlToPdf namespace rather than a Reports sub-namespace. The
 * class holds only fixed resource names and five positional section accessors. CachedSchedule_UD
 * creates instances of it.
 */
using System.ComponentModel;
using System.Resources;

namespace ITR6XmlToPdf
{
    public class Schedule_UD : CrystalDecisions.CrystalReports.Engine.ReportClass
    {
        public Schedule_UD()
        {
        }
        /// <summary>
        /// Short file name of the embedded .rpt layout. The empty setter makes it a constant.
        /// </summary>
        public override string ResourceName
        {
            get
            {
                return "Schedule_UD.rpt";
            }
            set
            {
            }
        }
        /// <summary>
        /// Always true; assigning a value has no effect.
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
        /// Resource path with only the root namespace prefix, matching where this class is
        /// declared. Writes are ignored.
        /// </summary>
        public string FullResourceName
        {
            get
            {
                return "ITR6XmlToPdf.Schedule_UD.rpt";
            }
            set
            {
            }
        }
        /// <summary>
        /// Section1 through Section5 map to Sections[0] through Sections[4] in order, with no
        /// detail-named sections in between. The attributes hide each accessor from the property
        /// grid and from designer serialization. A change to the section order in the layout
        /// silently remaps these names.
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
