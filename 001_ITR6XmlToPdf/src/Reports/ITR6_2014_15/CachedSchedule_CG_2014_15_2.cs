/*
 * Supplies the Crystal Reports caching layer with a factory for the Schedule_CG_2014_15_2 report.
 * The engine reads the fixed cache settings below, asks for a cache key, and calls CreateReport
 * whenever it needs a new document. Every setter discards its value, so the settings stay constant
 * for the life of the component.
 */
namespace ITR6XmlToPdf.Reports.ITR6_2014_15
{
	[global::System.Drawing.ToolboxBitmap(typeof(global::CrystalDecisions.Shared.ExportOptions), "report.bmp")]
	public class CachedSchedule_CG_2014_15_2 : global::System.ComponentModel.Component, global::CrystalDecisions.ReportSource.ICachedReport
	{
		public CachedSchedule_CG_2014_15_2()
		{
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public virtual bool IsCacheable
		{
			get
			{
				return true;
			}
			set
			{
			}
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public virtual bool ShareDBLogonInfo
		{
			get
			{
				return false;
			}
			set
			{
			}
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public virtual global::System.TimeSpan CacheTimeOut
		{
			get
			{
				return global::CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT;
			}
			set
			{
			}
		}
		public virtual global::CrystalDecisions.CrystalReports.Engine.ReportDocument CreateReport()
		{
			// Each call builds a new report and passes on this component's Site, so the report
			// joins the same container. The caller owns the returned document.
			global::ITR6XmlToPdf.Reports.ITR6_2014_15.Schedule_CG_2014_15_2 report = new global::ITR6XmlToPdf.Reports.ITR6_2014_15.Schedule_CG_2014_15_2();
			((global::System.ComponentModel.Component)report).Site = Site;
			return report;
		}
		public virtual string GetCustomizedCacheKey(global::CrystalDecisions.Shared.RequestContext request)
		{
			// The key is null for every request, so it never varies with the request passed in.
			string result = null;
			return result;
		}
	}
}
