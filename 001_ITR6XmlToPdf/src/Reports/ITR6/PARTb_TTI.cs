/*
 * Exposes the embedded layout PARTb-TTI.rpt as a typed Crystal report with five positional section
 * accessors. Unlike the 2014-15 reports, it comes with no cached companion component, so it is
 * created directly. Its resource path sits under the ITR6 folder, not the year-specific one.
 */
namespace ITR6XmlToPdf.Reports.ITR6 {
    using System.Windows.Forms;
    using System.ComponentModel;
    using CrystalDecisions.Shared;
    using CrystalDecisions.CrystalReports.Engine;
    using CrystalDecisions.ReportSource;
    
    
    public class PARTb_TTI : CrystalDecisions.CrystalReports.Engine.ReportClass {
        public PARTb_TTI() {
        }
        
        /// <summary>
        /// Holds only the file name. Assignments are discarded, so the layout cannot be swapped
        /// through this property.
        /// </summary>
        public override string ResourceName {
            get {
                return "PARTb-TTI.rpt";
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
        /// Must match the manifest name of the embedded resource under the ITR6 folder, hyphen
        /// included.
        /// </summary>
        public string FullResourceName {
            get {
                return "ITR6XmlToPdf.Reports.ITR6.PARTb-TTI.rpt";
            }
            set {
            }
        }

        /// <summary>
        /// Section1 to Section5 read Sections[0] to Sections[4]. The layout must keep at least five
        /// sections in this order for each accessor to return the intended band.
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
        
        [Browsable(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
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
        
        [Browsable(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section Section5 {
            get {
                return this.ReportDefinition.Sections[4];
            }
        }
    }
}
