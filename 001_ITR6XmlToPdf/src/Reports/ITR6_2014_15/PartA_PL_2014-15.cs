/*
 * Presents the profit and loss layout PartA_PL_2014-15.rpt as a typed Crystal report and adds a
 * caching component that makes new copies of it. The report class identifies its embedded layout
 * by short and fully qualified resource names. It exposes five sections in layout order. The
 * cached component returns constant cache settings and builds one new report per CreateReport
 * call, passing along its Site.
 */
namespace ITR6XmlToPdf.Reports.ITR6_2014_15 {
    using System;
    using System.Drawing;
    using System.Windows.Forms;
    using System.ComponentModel;
    using CrystalDecisions.Shared;
    using CrystalDecisions.CrystalReports.Engine;
    using CrystalDecisions.ReportSource;
    
    
    public class PartA_PL_2014_15 : CrystalDecisions.CrystalReports.Engine.ReportClass {
        public PartA_PL_2014_15() {
        }
        
        /// <summary>
        /// The short name of the embedded layout. The empty setter ignores any assignment.
        /// </summary>
        public override string ResourceName {
            get {
                return "PartA_PL_2014-15.rpt";
            }
            set {
            }
        }

        /// <summary>
        /// Constant true; writes are ignored.
        /// </summary>
        public bool NewGenerator {
            get {
                return true;
            }
            set {
            }
        }
        /// <summary>
        /// Must match the embedded resource's manifest name exactly. That name includes the hyphens
        /// from the folder and file names, unlike the underscored namespace and class name.
        /// </summary>
        public string FullResourceName {
            get {
                return "ITR6XmlToPdf.Reports.ITR6_2014-15.PartA_PL_2014-15.rpt";
            }
            set {
            }
        }

        /// <summary>
        /// Section1 to Section5 map to Sections[0] to Sections[4] in order. A layout with fewer
        /// sections or a different order changes or breaks what each accessor returns.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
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
        
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public CrystalDecisions.CrystalReports.Engine.Section Section3 {
            get {
                return this.ReportDefinition.Sections[2];
            }
        }
        
        [Browsable(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section Section4 {
            get {
                return this.ReportDefinition.Sections[3];
            }
        }
        
        [Browsable(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section Section5 {
            get {
                return this.ReportDefinition.Sections[4];
            }
        }
    }

    /// <summary>
    /// A component that the report cache uses as a factory for PartA_PL_2014_15 reports.
    /// </summary>
    [ToolboxBitmap(typeof(ExportOptions), "report.bmp")]
    public class CachedPartA_PL_2014_15 : Component, ICachedReport {
        public CachedPartA_PL_2014_15() {
        }
        
        /// <summary>
        /// Every cache property returns a constant, and its setter ignores the value given.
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
        
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public virtual bool ShareDBLogonInfo {
            get {
                return false;
            }
            set {
            }
        }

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
        /// A fresh report is made on each call. Copying Site ties it to the container this
        /// component lives in.
        /// </summary>
        public virtual ReportDocument CreateReport() {
            PartA_PL_2014_15 rpt = new PartA_PL_2014_15();
            rpt.Site = this.Site;
            return rpt;
        }

        /// <summary>
        /// Null on every call, so no request-specific key is supplied.
        /// </summary>
        public virtual string GetCustomizedCacheKey(RequestContext request) {
            string key = null;
            return key;
        }
    }
}
