/*
 * Wraps the embedded Crystal Reports layout Schedule_DDT.rpt in a typed report class and pairs it
 * with a component that supplies new instances of it to a report cache. The report class names its
 * layout through two resource-name properties and reaches the layout's five sections by position.
 * The cached class builds a fresh Schedule_DDT on every CreateReport call and reports fixed
 * caching settings. The two classes share nothing beyond the Site copied into each new report.
 */
namespace ITR6XmlToPdf.Reports.ITR6_2014_15 {
    using System;
    using System.Drawing;
    using System.Windows.Forms;
    using System.ComponentModel;
    using CrystalDecisions.Shared;
    using CrystalDecisions.CrystalReports.Engine;
    using CrystalDecisions.ReportSource;
    
    
    public class Schedule_DDT : CrystalDecisions.CrystalReports.Engine.ReportClass {
        public Schedule_DDT() {
        }
        
        /// <summary>
        /// The setter discards any value, so the name always stays the file name of the embedded
        /// layout.
        /// </summary>
        public override string ResourceName {
            get {
                return "Schedule_DDT.rpt";
            }
            set {
            }
        }

        /// <summary>
        /// Always true, and assignments are ignored.
        /// </summary>
        public bool NewGenerator {
            get {
                return true;
            }
            set {
            }
        }
        /// <summary>
        /// Must equal the manifest name of the embedded .rpt, which keeps the hyphenated folder
        /// name "ITR6_2014-15". The C# namespace uses underscores instead, so the two strings are
        /// not interchangeable.
        /// </summary>
        public string FullResourceName {
            get {
                return "ITR6XmlToPdf.Reports.ITR6_2014-15.Schedule_DDT.rpt";
            }
            set {
            }
        }

        /// <summary>
        /// Each section accessor indexes ReportDefinition.Sections by position: Section1 is index 0
        /// and Section5 is index 4. The layout must therefore keep at least five sections in this
        /// order. The attributes keep these accessors out of the property grid and out of designer
        /// serialization.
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
        
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public CrystalDecisions.CrystalReports.Engine.Section Section4 {
            get {
                return this.ReportDefinition.Sections[3];
            }
        }
        
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public CrystalDecisions.CrystalReports.Engine.Section Section5 {
            get {
                return this.ReportDefinition.Sections[4];
            }
        }
    }

    [ToolboxBitmap(typeof(ExportOptions), "report.bmp")]
    public class CachedSchedule_DDT : Component, ICachedReport {
        public CachedSchedule_DDT() {
        }
        
        /// <summary>
        /// The cache settings are constants: the getters return fixed values and the setters drop
        /// assignments, so setting them on the component changes nothing.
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
        /// Every call builds a separate report, so callers never share an instance. Copying Site
        /// puts the report in the same container as this component.
        /// </summary>
        public virtual ReportDocument CreateReport() {
            Schedule_DDT rpt = new Schedule_DDT();
            rpt.Site = this.Site;
            return rpt;
        }

        /// <summary>
        /// Always returns null, so no key derived from the request is supplied.
        /// </summary>
        public virtual string GetCustomizedCacheKey(RequestContext request) {
            string key = null;
            return key;
        }
    }
}
