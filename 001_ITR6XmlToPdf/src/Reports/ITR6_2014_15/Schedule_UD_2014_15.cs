/*
 * Ties the Schedule_UD_2014-15.rpt layout to a typed ReportClass whose read-only properties name
 * that layout and hand out its five sections by position. It pairs the report with an
 * ICachedReport component that builds such reports on demand. The component keeps no state: it
 * always reports itself cacheable with the shared default timeout, never shares database logon
 * info, and gives no custom cache key.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using CrystalDecisions;
using CrystalDecisions.CrystalReports;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.ReportSource;
using CrystalDecisions.Shared;
using System.Runtime.Serialization;
using System.Xml.Serialization;

namespace ITR6XmlToPdf.Reports.ITR6_2014_15
{
	public class Schedule_UD_2014_15 : ReportClass
	{
		public Schedule_UD_2014_15() { }

    public override string ResourceName
		{
			get { return "Schedule_UD_2014-15.rpt"; }
			set { /* Do Nothing. Can't change the ResourceName */ }
		}

    public bool NewGenerator
    {
      get { return true; }
      set { }
    }

    public string FullResourceName
    {
      // Folder and file parts keep their hyphens (ITR6_2014-15, Schedule_UD_2014-15), while the C#
      // namespace and class use underscores. This string must therefore track the .rpt file's
      // name, not the code's.
      get { return @"ITR6XmlToPdf.Reports.ITR6_2014-15.Schedule_UD_2014-15.rpt"; }
      set { /* Do Nothing. Can't change the FullResourceName */ }
    }

		/// <summary>
		/// Each section is read by its index, so Section1 to Section5 are indices 0 to 4, and they
		/// depend on the layout keeping at least five sections in that order. The attributes hide
		/// them from the property grid and from designer-written code.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section Section1
		{
      get { return ReportDefinition.Sections[0]; }
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section Section2
		{
      get { return ReportDefinition.Sections[1]; }
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section Section3
		{
      get { return ReportDefinition.Sections[2]; }
		}


		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section Section4
		{
      get { return ReportDefinition.Sections[3]; }
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section Section5
		{
      get { return ReportDefinition.Sections[4]; }
		}
	}
		[ToolboxBitmap(typeof(CrystalDecisions.Shared.ExportOptions), "report.bmp")]
		public class CachedSchedule_UD_2014_15 : System.ComponentModel.Component, ICachedReport
		{
			public CachedSchedule_UD_2014_15() 
			{
			}


			[Browsable(false)]
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]			
			public virtual bool IsCacheable 
			{
				get	{ return true;}
				set	{;}
			}

			[Browsable(false)]
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]			
			public virtual bool ShareDBLogonInfo
			{
				get { return false;}
				set	{;}
			}
			
			[Browsable(false)]
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]			
			public virtual TimeSpan CacheTimeOut
			{
				get	{ return CachedReportConstants.DEFAULT_TIMEOUT;}
				set {;}
			}
    
			public virtual ReportDocument CreateReport()
			{
				// A new report is made on every call, and it takes this component's Site so it
				// sits in the same container.
				Schedule_UD_2014_15 rpt = new Schedule_UD_2014_15();
				rpt.Site = Site;
				return rpt;
			}

			public virtual string GetCustomizedCacheKey(RequestContext request)
			{
				string key = null;
				return key;
			}
		}


}
