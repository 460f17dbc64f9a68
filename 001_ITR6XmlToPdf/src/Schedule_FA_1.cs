/*
 * Wraps the Schedule_FA_1.rpt layout as a typed report class that CachedSchedule_FA_1 instantiates
 * for caching. It exposes eighteen sections by position: two leading sections, a group header,
 * twelve detail sections, a group footer and two trailing sections. Every getter reads
 * ReportDefinition.Sections on each access and keeps no state of its own. The class therefore
 * matches the layout only while the .rpt keeps this section count and order.
 */
namespace ITR6XmlToPdf
{
	public class Schedule_FA_1 : global::CrystalDecisions.CrystalReports.Engine.ReportClass
	{
		/// <summary>
		/// The constructor does no work, and the class holds no fields, so all state lives in the
		/// base report document.
		/// </summary>
		public Schedule_FA_1()
		{
		}
		public override string ResourceName
		{
			get
			{
				// FullResourceName prefixes only ITR6XmlToPdf, with no Reports folder segment,
				// unlike the layouts under ITR6XmlToPdf.Reports.
				return "Schedule_FA_1.rpt";
			}
			set
			{
			}
		}
		public bool NewGenerator
		{
			get
			{
				// Fixed at true, and assignments are ignored.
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
				return "ITR6XmlToPdf.Schedule_FA_1.rpt";
			}
			set
			{
			}
		}
		/// <summary>
		/// Designer-hidden and non-browsable, like every section property here, so the designer
		/// neither writes it into generated code nor lists it in the property grid.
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
				// Section2 is index 1, the second of the two sections before the group header.
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[1];
			}
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public global::CrystalDecisions.CrystalReports.Engine.Section GroupHeaderSection1
		{
			get
			{
				// The group header sits at index 2, between Section2 and the first detail section.
				// There is no property named Section3, so the Section numbering skips from 2 to 4.
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[2];
			}
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public global::CrystalDecisions.CrystalReports.Engine.Section DetailSection1
		{
			get
			{
				// Detail sections run from index 3 to 14, so DetailSectionN reads index N + 2. For
				// example, DetailSection1 is 3 and DetailSection12 is 14.
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[3];
			}
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public global::CrystalDecisions.CrystalReports.Engine.Section DetailSection2
		{
			get
			{
				// DetailSection2 reads index 4 (2 + 2), directly after DetailSection1.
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
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[6];
			}
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public global::CrystalDecisions.CrystalReports.Engine.Section DetailSection5
		{
			get
			{
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[7];
			}
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public global::CrystalDecisions.CrystalReports.Engine.Section DetailSection6
		{
			get
			{
				// Following the N + 2 rule, 6 + 2 gives index 8.
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[8];
			}
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public global::CrystalDecisions.CrystalReports.Engine.Section DetailSection7
		{
			get
			{
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[9];
			}
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public global::CrystalDecisions.CrystalReports.Engine.Section DetailSection8
		{
			get
			{
				// DetailSection8 reads 8 + 2 = 10. Reordering sections in the .rpt changes which
				// one this returns, since nothing checks the section's name.
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[10];
			}
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public global::CrystalDecisions.CrystalReports.Engine.Section DetailSection9
		{
			get
			{
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[11];
			}
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public global::CrystalDecisions.CrystalReports.Engine.Section DetailSection10
		{
			get
			{
				// DetailSection10 reads 10 + 2 = 12.
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[12];
			}
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public global::CrystalDecisions.CrystalReports.Engine.Section DetailSection11
		{
			get
			{
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[13];
			}
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public global::CrystalDecisions.CrystalReports.Engine.Section DetailSection12
		{
			get
			{
				// Index 14 is the last detail section. This getter and every later one depend on
				// the layout having at least fifteen sections.
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[14];
			}
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public global::CrystalDecisions.CrystalReports.Engine.Section GroupFooterSection1
		{
			get
			{
				// The group footer follows the last detail section at index 15, closing the group
				// opened at index 2.
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[15];
			}
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public global::CrystalDecisions.CrystalReports.Engine.Section Section4
		{
			get
			{
				// Section4 and Section5 take indexes 16 and 17, the last two sections, so the
				// layout needs eighteen sections for every getter to resolve.
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[16];
			}
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public global::CrystalDecisions.CrystalReports.Engine.Section Section5
		{
			get
			{
				// Index 17 is the highest used here, the final section of the layout.
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[17];
			}
		}
	}
}
