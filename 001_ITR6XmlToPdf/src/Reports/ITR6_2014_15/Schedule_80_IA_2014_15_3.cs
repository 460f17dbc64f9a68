/*
 * Ties the Schedule_80-IA_2014-15_3.rpt layout to a typed ReportClass that names the layout
 * through fixed strings and exposes its eight sections by position. Alongside it is an
 * ICachedReport component that creates that report. Every setter on both classes drops its value,
 * so each property always reads back its constant. CreateReport is the only place a new report
 * object is made.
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
	public class Schedule_80_IA_2014_15_3 : ReportClass
	{
		public Schedule_80_IA_2014_15_3() { }

    /// <summary>
    /// This and FullResourceName below spell the same file name, one bare and one with the dotted
    /// folder path, so a rename of the .rpt has to be made in both.
    /// </summary>
    public override string ResourceName
		{
			get { return "Schedule_80-IA_2014-15_3.rpt"; }
			set { /* Do Nothing. Can't change the ResourceName */ }
		}

    public bool NewGenerator
    {
      get { return true; }
      set { }
    }

    public string FullResourceName
    {
      get { return @"ITR6XmlToPdf.Reports.ITR6_2014-15.Schedule_80-IA_2014-15_3.rpt"; }
      set { /* Do Nothing. Can't change the FullResourceName */ }
    }

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section Section1
		{
      get { return ReportDefinition.Sections[0]; }
		}

		/// <summary>
		/// Names here do not follow position: PageHeaderSection1 is index 1, DetailSection2 is
		/// index 3 and DetailSection1 is index 4. A section must be reached through its own
		/// property or its index, never by reading the number in its name.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section PageHeaderSection1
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
		public CrystalDecisions.CrystalReports.Engine.Section DetailSection2
		{
      get { return ReportDefinition.Sections[3]; }
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section DetailSection1
		{
      get { return ReportDefinition.Sections[4]; }
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section DetailSection4
		{
      get { return ReportDefinition.Sections[5]; }
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section Section4
		{
      // Index 6 and the next property's index 7 are the last two of eight, so the layout must keep
      // all eight sections in this order or these getters pick the wrong section.
      get { return ReportDefinition.Sections[6]; }
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section Section5
		{
      get { return ReportDefinition.Sections[7]; }
		}
	}
		[ToolboxBitmap(typeof(CrystalDecisions.Shared.ExportOptions), "report.bmp")]
		public class CachedSchedule_80_IA_2014_15_3 : System.ComponentModel.Component, ICachedReport
		{
			public CachedSchedule_80_IA_2014_15_3() 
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
				Schedule_80_IA_2014_15_3 rpt = new Schedule_80_IA_2014_15_3();
				rpt.Site = Site;
				return rpt;
			}

			/// <summary>
			/// The request argument is not consulted; every call returns null.
			/// </summary>
			public virtual string GetCustomizedCacheKey(RequestContext request)
			{
				string key = null;
				return key;
			}
		}


}
