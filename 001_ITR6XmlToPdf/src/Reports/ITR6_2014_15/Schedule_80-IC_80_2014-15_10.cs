/*
 * Binds the embedded layout Schedule_80-IC_80_2014-15_10.rpt to a typed report class and offers a
 * component that creates it for a report cache. The report class resolves its layout by resource
 * name and reaches fourteen sections by fixed index. Most of them are detail sections whose
 * numbers do not follow their positions. The cached component reports constant cache settings and
 * returns a new report, carrying its Site, on each CreateReport call. Nothing else is shared
 * between the two classes.
 */
namespace ITR6XmlToPdf.Reports.ITR6_2014_15 {
    using System;
    using System.Drawing;
    using System.Windows.Forms;
    using System.ComponentModel;
    using CrystalDecisions.Shared;
    using CrystalDecisions.CrystalReports.Engine;
    using CrystalDecisions.ReportSource;
    
    
    public class Schedule_80_IC_80_2014_15_10 : CrystalDecisions.CrystalReports.Engine.ReportClass {
        public Schedule_80_IC_80_2014_15_10() {
        }
        
        /// <summary>
        /// Returns the layout's file name, hyphens included. The setter drops any value.
        /// </summary>
        public override string ResourceName {
            get {
                return "Schedule_80-IC_80_2014-15_10.rpt";
            }
            set {
            }
        }

        public bool NewGenerator {
            get {
                return true;
            }
            set {
            }
        }
        /// <summary>
        /// Qualified by the hyphenated folder name. This string has to stay identical to the
        /// embedded resource's manifest name.
        /// </summary>
        public string FullResourceName {
            get {
                return "ITR6XmlToPdf.Reports.ITR6_2014-15.Schedule_80-IC_80_2014-15_10.rpt";
            }
            set {
            }
        }

        /// <summary>
        /// The layout must contain at least fourteen sections, indexes 0 to 13. Each accessor is
        /// tied to one index, so inserting or removing a section in the layout shifts every later
        /// accessor.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public CrystalDecisions.CrystalReports.Engine.Section Section1 {
            get {
                return this.ReportDefinition.Sections[0];
            }
        }
        
        [Browsable(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section Section2 {
            get {
                return this.ReportDefinition.Sections[1];
            }
        }
        
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public CrystalDecisions.CrystalReports.Engine.Section Section3 {
            get {
                return this.ReportDefinition.Sections[2];
            }
        }
        
        /// <summary>
        /// Accessor names do not follow index order. DetailSection2 is index 3 and DetailSection1
        /// is index 4. DetailSection5, 4 and 3 take indexes 5, 6 and 7. DetailSection9, 8, 7 and 6
        /// take indexes 8 to 11. Pick the accessor by position, not by the number in its name.
        /// </summary>
        [Browsable(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section DetailSection2 {
            get {
                return this.ReportDefinition.Sections[3];
            }
        }
        
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public CrystalDecisions.CrystalReports.Engine.Section DetailSection1 {
            get {
                return this.ReportDefinition.Sections[4];
            }
        }
        
        /// <summary>
        /// Index 5, even though it is numbered after DetailSection4 at index 6.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public CrystalDecisions.CrystalReports.Engine.Section DetailSection5 {
            get {
                return this.ReportDefinition.Sections[5];
            }
        }
        
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public CrystalDecisions.CrystalReports.Engine.Section DetailSection4 {
            get {
                return this.ReportDefinition.Sections[6];
            }
        }
        
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public CrystalDecisions.CrystalReports.Engine.Section DetailSection3 {
            get {
                return this.ReportDefinition.Sections[7];
            }
        }
        
        /// <summary>
        /// Index 8, the first of four detail sections numbered downward: 9, 8, 7, 6.
        /// </summary>
        [Browsable(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section DetailSection9 {
            get {
                return this.ReportDefinition.Sections[8];
            }
        }
        
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public CrystalDecisions.CrystalReports.Engine.Section DetailSection8 {
            get {
                return this.ReportDefinition.Sections[9];
            }
        }
        
        [Browsable(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section DetailSection7 {
            get {
                return this.ReportDefinition.Sections[10];
            }
        }
        
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public CrystalDecisions.CrystalReports.Engine.Section DetailSection6 {
            get {
                return this.ReportDefinition.Sections[11];
            }
        }
        
        /// <summary>
        /// Index 12, placed after all nine detail sections. It is not the fourth section.
        /// </summary>
        [Browsable(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section Section4 {
            get {
                return this.ReportDefinition.Sections[12];
            }
        }
        
        /// <summary>
        /// Index 13, the last section the accessors reach.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public CrystalDecisions.CrystalReports.Engine.Section Section5 {
            get {
                return this.ReportDefinition.Sections[13];
            }
        }
    }

    /// <summary>
    /// A factory component for the report cache. Its cache settings are fixed and it creates the
    /// report on request.
    /// </summary>
    [ToolboxBitmap(typeof(ExportOptions), "report.bmp")]
    public class CachedSchedule_80_IC_80_2014_15_10 : Component, ICachedReport {
        public CachedSchedule_80_IC_80_2014_15_10() {
        }
        
        /// <summary>
        /// A constant true; the setter ignores values.
        /// </summary>
        [Browsable(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool IsCacheable {
            get {
                return true;
            }
            set {
            }
        }
        
        /// <summary>
        /// Always false. Assigning true is silently dropped.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public virtual bool ShareDBLogonInfo {
            get {
                return false;
            }
            set {
            }
        }

        /// <summary>
        /// The default timeout shared through CachedReportConstants. This component cannot override
        /// it.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public virtual System.TimeSpan CacheTimeOut {
            get {
                return CachedReportConstants.DEFAULT_TIMEOUT;
            }
            set {
            }
        }

        /// <summary>
        /// Builds a new instance on each call so cached users never share a report object. Copying
        /// Site keeps it in this component's container.
        /// </summary>
        public virtual ReportDocument CreateReport() {
            Schedule_80_IC_80_2014_15_10 rpt = new Schedule_80_IC_80_2014_15_10();
            rpt.Site = this.Site;
            return rpt;
        }

        /// <summary>
        /// Returns null for any request, so no custom cache key is produced.
        /// </summary>
        public virtual string GetCustomizedCacheKey(RequestContext request) {
            string key = null;
            return key;
        }
    }
}
