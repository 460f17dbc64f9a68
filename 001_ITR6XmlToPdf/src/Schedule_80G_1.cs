/*
 * Binds the donations layout, an embedded Crystal Reports file, to a strongly typed ReportClass.
 * It has eight sections: three opening sections, three detail sections and two closing sections.
 * Each is reached by a fixed index, and the base class does all rendering. CachedSchedule_80G_1
 * creates instances for viewers.
 */
using System.ComponentModel;
using System.Resources;

namespace ITR6XmlToPdf
{
    public class Schedule_80G_1 : CrystalDecisions.CrystalReports.Engine.ReportClass
    {
        public Schedule_80G_1()
        {
        }
        /// <summary>
        /// Short name of the embedded .rpt layout loaded by the base class. It cannot be
        /// reassigned.
        /// </summary>
        public override string ResourceName
        {
            get
            {
                return "Schedule_80G_1.rpt";
            }
            set
            {
            }
        }
        /// <summary>
        /// Always true, and the setter is empty.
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
        /// Root-namespace path of the same embedded layout. Writes are discarded.
        /// </summary>
        public string FullResourceName
        {
            get
            {
                return "ITR6XmlToPdf.Schedule_80G_1.rpt";
            }
            set
            {
            }
        }
        /// <summary>
        /// Accessors index ReportDefinition.Sections by position. The attributes keep them out of
        /// the property grid and out of designer output.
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
        /// Detail sections are numbered in reverse of their position. DetailSection3 is
        /// Sections[3], DetailSection2 is Sections[4] and DetailSection1 is Sections[5]. Go by the
        /// index, not the digit in the name, when working on a particular detail band.
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section DetailSection3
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
        public CrystalDecisions.CrystalReports.Engine.Section DetailSection1
        {
            get
            {
                return ((CrystalDecisions.CrystalReports.Engine.ReportDocument)(this)).ReportDefinition.Sections[5];
            }
        }
        /// <summary>
        /// The two closing sections follow the detail sections, at indexes 6 and 7. A layout with
        /// fewer than eight sections makes these accessors fail.
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section Section4
        {
            get
            {
                return ((CrystalDecisions.CrystalReports.Engine.ReportDocument)(this)).ReportDefinition.Sections[6];
            }
        }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public CrystalDecisions.CrystalReports.Engine.Section Section5
        {
            get
            {
                return ((CrystalDecisions.CrystalReports.Engine.ReportDocument)(this)).ReportDefinition.Sections[7];
            }
        }
    }
}
