/*
 * Wraps the BusinessOrganization_2.rpt layout, embedded under Reports.ITR6, as a typed report
 * class with thirteen section properties. Each getter indexes ReportDefinition.Sections on every
 * read and keeps no state, so callers pick sections by the index each property maps to. The
 * property names do not follow index order: DetailSection5 and DetailSection6 are swapped, as are
 * DetailSection7 and DetailSection8. Any change to the layout's section order must be checked
 * against each index here.
 */
namespace ITR6XmlToPdf.Reports.ITR6
{
	public class BusinessOrganization_2 : global::CrystalDecisions.CrystalReports.Engine.ReportClass
	{
		/// <summary>
		/// The constructor does nothing, and the class has no fields of its own.
		/// </summary>
		public BusinessOrganization_2()
		{
		}
		public override string ResourceName
		{
			get
			{
				return "BusinessOrganization_2.rpt";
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
				// Here the resource path matches the namespace exactly: ITR6XmlToPdf.Reports.ITR6
				// followed by the file name.
				return "ITR6XmlToPdf.Reports.ITR6.BusinessOrganization_2.rpt";
			}
			set
			{
			}
		}
		/// <summary>
		/// Like every section property here, hidden from designer serialization and from the
		/// property grid.
		/// </summary>
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public global::CrystalDecisions.CrystalReports.Engine.Section Section1
		{
			get
			{
				// Section1 to Section3 map to indexes 0 to 2, the sections ahead of the details.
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
		public global::CrystalDecisions.CrystalReports.Engine.Section DetailSection1
		{
			get
			{
				// DetailSection1 to DetailSection4 take indexes 3 to 6, so for these four the
				// index is N + 2.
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
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[6];
			}
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public global::CrystalDecisions.CrystalReports.Engine.Section DetailSection6
		{
			get
			{
				// DetailSection6 reads index 7, one place earlier than its name suggests; by the N
				// + 2 rule it would be 8.
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[7];
			}
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public global::CrystalDecisions.CrystalReports.Engine.Section DetailSection5
		{
			get
			{
				// DetailSection5 reads index 8, so in the layout it comes after the section
				// exposed as DetailSection6.
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[8];
			}
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public global::CrystalDecisions.CrystalReports.Engine.Section DetailSection7
		{
			get
			{
				// DetailSection7 reads index 10, after DetailSection8 at index 9. In layout order,
				// the detail sections are 1, 2, 3, 4, 6, 5, 8, 7.
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[10];
			}
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public global::CrystalDecisions.CrystalReports.Engine.Section DetailSection8
		{
			get
			{
				// Index 9 holds the eighth detail section by name but the seventh detail position
				// in the layout.
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[9];
			}
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public global::CrystalDecisions.CrystalReports.Engine.Section Section4
		{
			get
			{
				// Section4 follows the eight detail sections at index 11.
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[11];
			}
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public global::CrystalDecisions.CrystalReports.Engine.Section Section5
		{
			get
			{
				// Index 12 is the highest used, so the layout needs at least thirteen sections for
				// every getter to resolve.
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[12];
			}
		}
	}
}
