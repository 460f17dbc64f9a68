/*
 * Ties the BusinessOrganization_A_2014-15.rpt layout to a typed ReportClass with fixed resource
 * names and five positional sections. It pairs the report with an ICachedReport component that
 * makes the report on request. The component holds no fields: its cache flags and timeout are
 * constants, and its cache key is always null.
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
	public class BusinessOrganization_A_2014_15 : ReportClass
	{
		public BusinessOrganization_A_2014_15() { }

    public override string ResourceName
		{
			get { return "BusinessOrganization_A_2014-15.rpt"; }
			set { /* Do Nothing. Can't change the ResourceName */ }
		}

    public bool NewGenerator
    {
      get { return true; }
      set { }
    }

    public string FullResourceName
    {
      // The path keeps hyphens in ITR6_2014-15 and BusinessOrganization_A_2014-15 where the
      // namespace and class use underscores. It must follow the resource's actual name and does
      // not match the type's full name.
      get { return @"ITR6XmlToPdf.Reports.ITR6_2014-15.BusinessOrganization_A_2014-15.rpt"; }
      set { /* Do Nothing. Can't change the FullResourceName */ }
    }

		/// <summary>
		/// Sections are read by index in declaration order, 0 for Section1 up to 4 for Section5.
		/// The attributes keep them off the property grid and out of designer-generated
		/// initialization.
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
		public class CachedBusinessOrganization_A_2014_15 : System.ComponentModel.Component, ICachedReport
		{
			/// <summary>
			/// The constructor sets nothing; all behaviour comes from the constant properties and
			/// CreateReport.
			/// </summary>
			public CachedBusinessOrganization_A_2014_15() 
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
				// Always false; the empty setter means no caller can turn logon sharing on.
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
				BusinessOrganization_A_2014_15 rpt = new BusinessOrganization_A_2014_15();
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
