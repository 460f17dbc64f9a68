/*
 * Lets the Crystal Reports cache produce Schedule_80G_2 documents. It reports caching on, logon
 * sharing off and the default timeout, and CreateReport builds each document the cache asks for.
 * The empty setters keep these values fixed.
 */
namespace ITR6XmlToPdf
{
	[global::System.Drawing.ToolboxBitmap(typeof(global::CrystalDecisions.Shared.ExportOptions), "report.bmp")]
	public class CachedSchedule_80G_2 : global::System.ComponentModel.Component, global::CrystalDecisions.ReportSource.ICachedReport
	{
		public CachedSchedule_80G_2()
		{
		}
		[global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden), global::System.ComponentModel.Browsable(false)]
		public virtual bool IsCacheable
		{
			get
			{
				// Always true, so this source offers its reports for caching every time it is
				// asked.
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
			// Creates a new instance on every call. The Site is passed on so the report belongs to
			// the same container as this component.
			global::ITR6XmlToPdf.Schedule_80G_2 report = new global::ITR6XmlToPdf.Schedule_80G_2();
			((global::System.ComponentModel.Component)report).Site = Site;
			return report;
		}
		public virtual string GetCustomizedCacheKey(global::CrystalDecisions.Shared.RequestContext request)
		{
			// Null regardless of the request.
			string result = null;
			return result;
		}
	}
}
