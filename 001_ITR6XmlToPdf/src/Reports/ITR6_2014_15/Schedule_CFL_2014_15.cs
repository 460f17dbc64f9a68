/*
 * Ties the Schedule_CFL_2014-15.rpt layout to a typed ReportClass with constant resource names and
 * five sections read by index. An ICachedReport component creates that report and answers the
 * cache questions with fixed values. No property on either class can be changed at run time, since
 * each setter is empty.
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
	public class Schedule_CFL_2014_15 : ReportClass
	{
		public Schedule_CFL_2014_15() { }

    public override string ResourceName
		{
			// Only the bare file name is returned here; the namespace-qualified path is in
			// FullResourceName.
			get { return "Schedule_CFL_2014-15.rpt"; }
			set { /* Do Nothing. Can't change the ResourceName */ }
		}

    public bool NewGenerator
    {
      get { return true; }
      set { }
    }

    public string FullResourceName
    {
      get { return @"ITR6XmlToPdf.Reports.ITR6_2014-15.Schedule_CFL_2014-15.rpt"; }
      set { /* Do Nothing. Can't change the FullResourceName */ }
    }

		/// <summary>
		/// Positions 0 to 4 back Section1 to Section5 in matching order, so the later getters
		/// depend on all five sections being present in the layout.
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
		public class CachedSchedule_CFL_2014_15 : System.ComponentModel.Component, ICachedReport
		{
			public CachedSchedule_CFL_2014_15() 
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
				// Reads false on every call; an assignment is accepted and discarded.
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
				Schedule_CFL_2014_15 rpt = new Schedule_CFL_2014_15();
				// Copying Site before returning places the new report in this component's
				// container, so it is sited like the component that made it.
				rpt.Site = Site;
				return rpt;
			}

			public virtual string GetCustomizedCacheKey(RequestContext request)
			{
				// No key is built from the request; null is returned every time.
				string key = null;
				return key;
			}
		}


}
