/*
 * Wraps the Schedule_BBS_2014-15.rpt layout embedded in the assembly as a typed report class,
 * which CachedSchedule_BBS_2014_15 instantiates for the cache. Its five section properties each
 * index ReportDefinition.Sections afresh on every read, from 0 for Section1 to 4 for Section5. The
 * layout must therefore keep at least five sections in this order.
 */
namespace ITR6XmlToPdf.Reports.ITR6_2014_15
{
	public class Schedule_BBS_2014_15 : global::CrystalDecisions.CrystalReports.Engine.ReportClass
	{
		public Schedule_BBS_2014_15()
		{
		}
		public override string ResourceName
		{
			get
			{
				return "Schedule_BBS_2014-15.rpt";
			}
			set
			{
			}
		}
		public bool NewGenerator
		{
			get
			{
				return true;
			}
			// The setter is empty, so the value stays true whatever is assigned.
			set
			{
			}
		}
		public string FullResourceName
		{
			get
			{
				// The resource path spells the folder ITR6_2014-15 with a hyphen, while the
				// namespace uses an underscore. This string must follow the embedded resource
				// name, not the class namespace.
				return "ITR6XmlToPdf.Reports.ITR6_2014-15.Schedule_BBS_2014-15.rpt";
			}
			set
			{
			}
		}
		/// <summary>
		/// Hidden serialization and Browsable(false) keep the section out of designer-generated
		/// code and out of the property grid. The same pair of attributes marks every section
		/// property below.
		/// </summary>
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public global::CrystalDecisions.CrystalReports.Engine.Section Section1
		{
			get
			{
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[0];
			}
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public global::CrystalDecisions.CrystalReports.Engine.Section Section2
		{
			get
			{
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[1];
			}
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public global::CrystalDecisions.CrystalReports.Engine.Section Section3
		{
			get
			{
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[2];
			}
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public global::CrystalDecisions.CrystalReports.Engine.Section Section4
		{
			get
			{
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[3];
			}
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public global::CrystalDecisions.CrystalReports.Engine.Section Section5
		{
			get
			{
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[4];
			}
		}
	}
}
