/*
 * Maps the capital gains layout Schedule_CG_2014-15_6.rpt onto a typed Crystal report class,
 * alongside a component that produces that report for caching. The report class locates its
 * embedded layout by resource name and exposes ten sections by position. Three leading sections
 * come first, then five detail sections in order, then two trailing ones. The cached component
 * answers with constant cache settings and creates a separate report with its Site on each
 * CreateReport call.
 */
namespace ITR6XmlToPdf.Reports.ITR6_2014_15 {
    using System;
    using System.Drawing;
    using System.Windows.Forms;
    using System.ComponentModel;
    using CrystalDecisions.Shared;
    using CrystalDecisions.CrystalReports.Engine;
    using CrystalDecisions.ReportSource;
    
    
    public class Schedule_CG_2014_15_6 : CrystalDecisions.CrystalReports.Engine.ReportClass {
        public Schedule_CG_2014_15_6() {
        }
        
        /// <summary>
        /// The short embedded file name. Writes through the setter are ignored.
        /// </summary>
        public override string ResourceName {
            get {
                return "Schedule_CG_2014-15_6.rpt";
            }
            set {
            }
        }

        /// <summary>
        /// Fixed at true, and the setter does nothing.
        /// </summary>
        public bool NewGenerator {
            get {
                return true;
            }
            set {
            }
        }
        /// <summary>
        /// Combines the default namespace with the hyphenated folder and file names. It must stay
        /// in step with the embedded .rpt if either is renamed.
        /// </summary>
        public string FullResourceName {
            get {
                return "ITR6XmlToPdf.Reports.ITR6_2014-15.Schedule_CG_2014-15_6.rpt";
            }
            set {
            }
        }

        /// <summary>
        /// Section1 to Section3 are indexes 0 to 2. The layout needs at least ten sections for
        /// every accessor here to resolve.
        /// </summary>
        [Browsable(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section Section1 {
            get {
                return this.ReportDefinition.Sections[0];
            }
        }
        
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public CrystalDecisions.CrystalReports.Engine.Section Section2 {
            get {
                return this.ReportDefinition.Sections[1];
            }
        }
        
        [Browsable(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section Section3 {
            get {
                return this.ReportDefinition.Sections[2];
            }
        }
        
        /// <summary>
        /// DetailSection1 to DetailSection5 sit at indexes 3 to 7 in the same order, so
        /// DetailSection3, for example, is Sections[5].
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public CrystalDecisions.CrystalReports.Engine.Section DetailSection1 {
            get {
                return this.ReportDefinition.Sections[3];
            }
        }
        
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public CrystalDecisions.CrystalReports.Engine.Section DetailSection2 {
            get {
                return this.ReportDefinition.Sections[4];
            }
        }
        
        [Browsable(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section DetailSection3 {
            get {
                return this.ReportDefinition.Sections[5];
            }
        }
        
        [Browsable(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section DetailSection4 {
            get {
                return this.ReportDefinition.Sections[6];
            }
        }
        
        [Browsable(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section DetailSection5 {
            get {
                return this.ReportDefinition.Sections[7];
            }
        }
        
        /// <summary>
        /// Section4 follows the detail sections at index 8, and Section5 is index 9. The number in
        /// the name does not equal the position.
        /// </summary>
        [Browsable(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section Section4 {
            get {
                return this.ReportDefinition.Sections[8];
            }
        }
        
        [Browsable(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section Section5 {
            get {
                return this.ReportDefinition.Sections[9];
            }
        }
    }

    /// <summary>
    /// Serves the report cache as a factory for Schedule_CG_2014_15_6. The attribute takes its
    /// toolbox icon from the assembly that defines ExportOptions.
    /// </summary>
    [ToolboxBitmap(typeof(ExportOptions), "report.bmp")]
    public class CachedSchedule_CG_2014_15_6 : Component, ICachedReport {
        public CachedSchedule_CG_2014_15_6() {
        }
        
        /// <summary>
        /// The cache properties return constants and ignore assignments, so the same caching
        /// behavior applies however the component is configured.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public virtual bool IsCacheable {
            get {
                return true;
            }
            set {
            }
        }
        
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
        /// The timeout comes from CachedReportConstants.DEFAULT_TIMEOUT, shared with the other
        /// cached report components.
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
        /// Each call returns a new report rather than a shared one, with this component's Site
        /// copied so it belongs to the same container.
        /// </summary>
        public virtual ReportDocument CreateReport() {
            Schedule_CG_2014_15_6 rpt = new Schedule_CG_2014_15_6();
            rpt.Site = this.Site;
            return rpt;
        }

        /// <summary>
        /// Always null: no request-specific cache key is supplied.
        /// </summary>
        public virtual string GetCustomizedCacheKey(RequestContext request) {
            string key = null;
            return key;
        }
    }
}
