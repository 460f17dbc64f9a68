/*
 * Ties the Schedule_80-IB_2014-15_4.rpt layout to a typed ReportClass that exposes seventeen
 * sections by position, twelve of them detail sections. It pairs the report with an ICachedReport
 * component that makes fresh instances on request. Neither class keeps state: the resource names,
 * flags and timeout are constants, and every setter discards what it is given. A caller reaches
 * the layout by creating a report, directly or through CreateReport, and then reads sections
 * through the properties here.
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
	public class Schedule_80_IB_2014_15_4 : ReportClass
	{
		public Schedule_80_IB_2014_15_4() { }

    /// <summary>
    /// The short name here and the dotted path in FullResourceName both spell
    /// Schedule_80-IB_2014-15_4.rpt, with hyphens the class name cannot use. A renamed .rpt must
    /// therefore be changed in both strings.
    /// </summary>
    public override string ResourceName
		{
			get { return "Schedule_80-IB_2014-15_4.rpt"; }
			set { /* Do Nothing. Can't change the ResourceName */ }
		}

    public bool NewGenerator
    {
      get { return true; }
      set { }
    }

    public string FullResourceName
    {
      get { return @"ITR6XmlToPdf.Reports.ITR6_2014-15.Schedule_80-IB_2014-15_4.rpt"; }
      set { /* Do Nothing. Can't change the FullResourceName */ }
    }

		/// <summary>
		/// Section1, Section2 and Section3 take indices 0 to 2, while Section4 and Section5 close
		/// the list at 15 and 16. The layout needs at least seventeen sections in this order for
		/// the last getters to reach the right ones.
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

		/// <summary>
		/// Detail sections sit at indices 3 to 14 in the order 4, 3, 2, 1, 12, 6, 9, 8, 7, 10, 11,
		/// 5 by name, so the number in a name says nothing about position. For example,
		/// DetailSection12 is index 7 and DetailSection5 is index 14.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section DetailSection4
		{
      get { return ReportDefinition.Sections[3]; }
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section DetailSection3
		{
      get { return ReportDefinition.Sections[4]; }
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section DetailSection2
		{
      get { return ReportDefinition.Sections[5]; }
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section DetailSection1
		{
      get { return ReportDefinition.Sections[6]; }
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section DetailSection12
		{
      get { return ReportDefinition.Sections[7]; }
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section DetailSection6
		{
      get { return ReportDefinition.Sections[8]; }
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section DetailSection9
		{
      get { return ReportDefinition.Sections[9]; }
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section DetailSection8
		{
      get { return ReportDefinition.Sections[10]; }
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section DetailSection7
		{
      get { return ReportDefinition.Sections[11]; }
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section DetailSection10
		{
      get { return ReportDefinition.Sections[12]; }
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section DetailSection11
		{
      get { return ReportDefinition.Sections[13]; }
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section DetailSection5
		{
      get { return ReportDefinition.Sections[14]; }
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section Section4
		{
      get { return ReportDefinition.Sections[15]; }
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section Section5
		{
      get { return ReportDefinition.Sections[16]; }
		}
	}
		[ToolboxBitmap(typeof(CrystalDecisions.Shared.ExportOptions), "report.bmp")]
		public class CachedSchedule_80_IB_2014_15_4 : System.ComponentModel.Component, ICachedReport
		{
			public CachedSchedule_80_IB_2014_15_4() 
			{
			}


			/// <summary>
			/// IsCacheable, ShareDBLogonInfo and CacheTimeOut are all constants with empty setters,
			/// so writing any of them leaves the value read back unchanged.
			/// </summary>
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
				// The timeout is CachedReportConstants.DEFAULT_TIMEOUT, the same value every
				// cached wrapper here returns, so none of them has a timeout of its own.
				get	{ return CachedReportConstants.DEFAULT_TIMEOUT;}
				set {;}
			}
    
			public virtual ReportDocument CreateReport()
			{
				// A new object is built on each call. Copying Site puts the report in the
				// container this component is sited in, or leaves it unsited when Site is null.
				Schedule_80_IB_2014_15_4 rpt = new Schedule_80_IB_2014_15_4();
				rpt.Site = Site;
				return rpt;
			}

			public virtual string GetCustomizedCacheKey(RequestContext request)
			{
				// The request is ignored and the key is always null.
				string key = null;
				return key;
			}
		}


}
