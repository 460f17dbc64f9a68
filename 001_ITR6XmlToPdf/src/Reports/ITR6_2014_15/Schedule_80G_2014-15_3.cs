/*
 * Exposes the embedded layout Schedule_80G_2014-15_3.rpt as a typed report class, with a companion
 * component that creates that report on demand for caching. The report class points at its layout
 * by name and gives positional access to six sections, two of which carry layout-specific names.
 * The cached component's settings are read-only in effect. Its CreateReport returns a new report
 * bound to the component's Site on each call.
 */
namespace ITR6XmlToPdf.Reports.ITR6_2014_15 {
    using System;
    using System.Drawing;
    using System.Windows.Forms;
    using System.ComponentModel;
    using CrystalDecisions.Shared;
    using CrystalDecisions.CrystalReports.Engine;
    using CrystalDecisions.ReportSource;
    
    
    public class Schedule_80G_2014_15_3 : CrystalDecisions.CrystalReports.Engine.ReportClass {
        public Schedule_80G_2014_15_3() {
        }
        
        /// <summary>
        /// Only the file name is returned; writes are ignored, so the layout cannot be redirected
        /// through this property.
        /// </summary>
        public override string ResourceName {
            get {
                return "Schedule_80G_2014-15_3.rpt";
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
        /// Qualified with the hyphenated folder path, for example
        /// "ITR6XmlToPdf.Reports.ITR6_2014-15." followed by the file name. Renaming or moving the
        /// .rpt without updating this string breaks the match with the embedded resource.
        /// </summary>
        public string FullResourceName {
            get {
                return "ITR6XmlToPdf.Reports.ITR6_2014-15.Schedule_80G_2014-15_3.rpt";
            }
            set {
            }
        }

        /// <summary>
        /// The layout must hold at least six sections, indexes 0 to 5. Each accessor depends only
        /// on its index, not its name.
        /// </summary>
        [Browsable(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section Section1 {
            get {
                return this.ReportDefinition.Sections[0];
            }
        }
        
        /// <summary>
        /// Despite its name, this is the second section at index 1. Reordering sections in the
        /// layout shifts what it returns.
        /// </summary>
        [Browsable(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section PageHeaderSection2 {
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
        /// The fourth section, at index 3. The number in its name does not match its position.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public CrystalDecisions.CrystalReports.Engine.Section DetailSection1 {
            get {
                return this.ReportDefinition.Sections[3];
            }
        }
        
        [Browsable(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section Section4 {
            get {
                return this.ReportDefinition.Sections[4];
            }
        }
        
        [Browsable(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section Section5 {
            get {
                return this.ReportDefinition.Sections[5];
            }
        }
    }

    /// <summary>
    /// The toolbox icon is the "report.bmp" resource taken from the assembly that defines
    /// ExportOptions.
    /// </summary>
    [ToolboxBitmap(typeof(ExportOptions), "report.bmp")]
    public class CachedSchedule_80G_2014_15_3 : Component, ICachedReport {
        public CachedSchedule_80G_2014_15_3() {
        }
        
        /// <summary>
        /// A fixed true. The empty setter means the value cannot be switched off from outside.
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
        
        [Browsable(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool ShareDBLogonInfo {
            get {
                return false;
            }
            set {
            }
        }

        /// <summary>
        /// Always the shared default timeout from CachedReportConstants. Assignments have no
        /// effect.
        /// </summary>
        [Browsable(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual System.TimeSpan CacheTimeOut {
            get {
                return CachedReportConstants.DEFAULT_TIMEOUT;
            }
            set {
            }
        }

        /// <summary>
        /// Creates a new report rather than reusing one, and hands it this component's Site so it
        /// joins the same container.
        /// </summary>
        public virtual ReportDocument CreateReport() {
            Schedule_80G_2014_15_3 rpt = new Schedule_80G_2014_15_3();
            rpt.Site = this.Site;
            return rpt;
        }

        /// <summary>
        /// The result is null for every request, so no custom cache key is produced.
        /// </summary>
        public virtual string GetCustomizedCacheKey(RequestContext request) {
            string key = null;
            return key;
        }
    }
}
