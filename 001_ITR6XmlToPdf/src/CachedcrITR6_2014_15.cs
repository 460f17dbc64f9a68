/*
 * Wraps the crITR6_2014_15 report in a component that implements ICachedReport, so a Crystal
 * viewer or cache manager can build the report on demand through CreateReport and read fixed
 * caching settings from the properties.
 */
namespace ITR6XmlToPdf
{
    using System;
    using System.Drawing;
    using System.ComponentModel;
    using System.Runtime.Serialization;
    using System.Runtime.Serialization.Formatters.Binary;
    using CrystalDecisions.Shared;
    using CrystalDecisions.CrystalReports.Engine;
    using CrystalDecisions.ReportSource;
    using CrystalDecisions;

	[ToolboxBitmap(typeof(ExportOptions),"report.bmp")]
    public class CachedcrITR6_2014_15 : System.ComponentModel.Component, ICachedReport
    {
        public CachedcrITR6_2014_15()
		{
		}

		#region ICachedReport Members
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[System.ComponentModel.Browsable(false)]
        public virtual bool IsCacheable
		{
			get { return true; }
			// The empty setters discard any assigned value, so changes from the designer or from
			// code never alter these fixed settings.
			set {}
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[System.ComponentModel.Browsable(false)]
		public virtual bool ShareDBLogonInfo
		{
			get { return false; }
			set {}
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[System.ComponentModel.Browsable(false)]
		public virtual TimeSpan CacheTimeOut
		{
			get { return CachedReportConstants.DEFAULT_TIMEOUT; }
			set {}
		}
		public virtual ReportDocument CreateReport()
		{
			// A new report instance is built on every call, and nothing is kept between calls.
			crITR6_2014_15 rpt = new crITR6_2014_15();
			// Passes on this component's Site so the report sits in the same container.
			rpt.Site = this.Site;
			return rpt;
		}

		public virtual string GetCustomizedCacheKey(RequestContext request)
		{
			string key = null;
			return key;
		}
        #endregion
    }
}
