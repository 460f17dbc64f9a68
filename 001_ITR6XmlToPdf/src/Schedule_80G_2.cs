/*
 * Wraps the Schedule_80G_2.rpt layout, embedded at the assembly's root namespace, as a typed
 * report class that CachedSchedule_80G_2 creates for the cache. It exposes nine sections by
 * position, and each getter indexes ReportDefinition.Sections on every read. The properties
 * therefore match the layout only while it keeps nine sections in this order.
 */
namespace ITR6XmlToPdf
{
	public class Schedule_80G_2 : global::CrystalDecisions.CrystalReports.Engine.ReportClass
	{
		public Schedule_80G_2()
		{
		}
		public override string ResourceName
		{
			get
			{
				return "Schedule_80G_2.rpt";
			}
			set
			{
			}
		}
		public bool NewGenerator
		{
			get
			{
				// Always true, regardless of assignment.
				return true;
			}
			set
			{
			}
		}
		public string FullResourceName
		{
			get
			{
				// The full name carries only the ITR6XmlToPdf prefix, so the resource sits outside
				// the Reports folders used by the other layouts.
				return "ITR6XmlToPdf.Schedule_80G_2.rpt";
			}
			set
			{
			}
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public global::CrystalDecisions.CrystalReports.Engine.Section Section1
		{
			get
			{
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[0];
			}
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public global::CrystalDecisions.CrystalReports.Engine.Section PageHeaderSection2
		{
			get
			{
				// Index 1 is named PageHeaderSection2, while indexes 0 and 2 keep the plain
				// Section names. The names do not follow a single numbering, so select sections by
				// index.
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
		public global::CrystalDecisions.CrystalReports.Engine.Section DetailSection1
		{
			get
			{
				// The four detail sections occupy indexes 3 to 6, so DetailSectionN reads index N
				// + 2; for example, DetailSection1 is 3.
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[3];
			}
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public global::CrystalDecisions.CrystalReports.Engine.Section DetailSection2
		{
			get
			{
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[4];
			}
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public global::CrystalDecisions.CrystalReports.Engine.Section DetailSection3
		{
			get
			{
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[5];
			}
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public global::CrystalDecisions.CrystalReports.Engine.Section DetailSection4
		{
			get
			{
				// DetailSection4 reads 4 + 2 = 6, the last detail section before the trailing
				// sections.
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[6];
			}
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public global::CrystalDecisions.CrystalReports.Engine.Section Section4
		{
			get
			{
				// Section4 reads index 7 because the SectionN names number only the non-detail
				// sections, with PageHeaderSection2 standing in for a Section2. Section4 therefore
				// comes after the four details.
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[7];
			}
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public global::CrystalDecisions.CrystalReports.Engine.Section Section5
		{
			get
			{
				// Index 8 is the highest used, so the layout needs at least nine sections.
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[8];
			}
		}
	}
}
