/*
 * Wraps the PARTB-TTI_2014-15.rpt layout in a typed ReportClass with fixed resource names and five
 * positional section accessors. A stateless ICachedReport component serves as the factory for that
 * report through CreateReport. The component's flags are constants: cacheable, the shared default
 * timeout, no shared logon info and a null cache key.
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
	public class PARTB_TTI_2014_15 : ReportClass
	{
		public PARTB_TTI_2014_15() { }

    public override string ResourceName
		{
			get { return "PARTB-TTI_2014-15.rpt"; }
			set { /* Do Nothing. Can't change the ResourceName */ }
		}

    public bool NewGenerator
    {
      get { return true; }
      set { }
    }

    public string FullResourceName
    {
      // The hyphens in PARTB-TTI and in the year follow the .rpt file name. The class name
      // replaces each hyphen with an underscore, so the two names are not interchangeable.
      get { return @"ITR6XmlToPdf.Reports.ITR6_2014-15.PARTB-TTI_2014-15.rpt"; }
      set { /* Do Nothing. Can't change the FullResourceName */ }
    }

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
		/// <summary>
		/// ToolboxBitmap loads report.bmp from the assembly and namespace of ExportOptions, so the
		/// toolbox icon comes from the Crystal Reports library rather than from this program.
		/// </summary>
		[ToolboxBitmap(typeof(CrystalDecisions.Shared.ExportOptions), "report.bmp")]
		public class CachedPARTB_TTI_2014_15 : System.ComponentModel.Component, ICachedReport
		{
			public CachedPARTB_TTI_2014_15() 
			{
			}


			/// <summary>
			/// The getter and setter together make a constant: assigning false has no effect and
			/// reading always gives true.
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
				get	{ return CachedReportConstants.DEFAULT_TIMEOUT;}
				set {;}
			}
    
			public virtual ReportDocument CreateReport()
			{
				// Each call yields a separate report object, and the component keeps no reference
				// to it.
				PARTB_TTI_2014_15 rpt = new PARTB_TTI_2014_15();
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
