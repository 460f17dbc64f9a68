/*
 * Gives the Crystal Reports cache a factory for Schedule_BBS_2014_15 with fixed settings: caching
 * on, no shared database logon, and the library's default timeout. The engine calls
 * GetCustomizedCacheKey and CreateReport, and the property setters discard whatever they receive.
 */
namespace ITR6XmlToPdf.Reports.ITR6_2014_15
{
	[global::System.Drawing.ToolboxBitmap(typeof(global::CrystalDecisions.Shared.ExportOptions), "report.bmp")]
	public class CachedSchedule_BBS_2014_15 : global::System.ComponentModel.Component, global::CrystalDecisions.ReportSource.ICachedReport
	{
		public CachedSchedule_BBS_2014_15()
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
				// Always false, and the empty setter means logon sharing cannot be turned on here.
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
			// Builds a new report on every call and gives it this component's Site. Nothing is
			// reused between calls here.
			global::ITR6XmlToPdf.Reports.ITR6_2014_15.Schedule_BBS_2014_15 report = new global::ITR6XmlToPdf.Reports.ITR6_2014_15.Schedule_BBS_2014_15();
			((global::System.ComponentModel.Component)report).Site = Site;
			return report;
		}
		public virtual string GetCustomizedCacheKey(global::CrystalDecisions.Shared.RequestContext request)
		{
			// Null for every request, so the key never depends on the request.
			string result = null;
			return result;
		}
	}
}
