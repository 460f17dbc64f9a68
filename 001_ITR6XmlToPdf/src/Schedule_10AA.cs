/*
 * Wraps the Schedule_10AA.rpt layout, embedded at the root ITR6XmlToPdf namespace, as a typed
 * report that CachedSchedule_10AA creates for the cache. Its five section properties map Section1
 * to Section5 onto indexes 0 to 4 of ReportDefinition.Sections, read on each access. The layout
 * must therefore keep at least five sections in this order.
 */
namespace ITR6XmlToPdf
{
	public class Schedule_10AA : global::CrystalDecisions.CrystalReports.Engine.ReportClass
	{
		/// <summary>
		/// No constructor work is done, and the class holds no fields, so everything comes from the
		/// base report.
		/// </summary>
		public Schedule_10AA()
		{
		}
		public override string ResourceName
		{
			get
			{
				return "Schedule_10AA.rpt";
			}
			set
			{
			}
		}
		public bool NewGenerator
		{
			get
			{
				// The setter is empty, so this stays true.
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
				// The resource name has no Reports folder segment and matches the class namespace
				// ITR6XmlToPdf.
				return "ITR6XmlToPdf.Schedule_10AA.rpt";
			}
			set
			{
			}
		}
		/// <summary>
		/// Hidden from designer serialization and from the property grid, like the other section
		/// properties.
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
				// Index 4 is the highest used here, and SectionN always reads index N - 1.
				return ((global::CrystalDecisions.CrystalReports.Engine.ReportDocument)this).ReportDefinition.Sections[4];
			}
		}
	}
}
