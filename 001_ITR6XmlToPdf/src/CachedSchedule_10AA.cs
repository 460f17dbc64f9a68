/*
 * Acts as the Crystal Reports cache's factory for Schedule_10AA. Its fixed settings tell the cache
 * to keep reports, not to share logon data and to use the default timeout, and CreateReport
 * supplies each new document. The setters drop their input, so no caller can change these
 * settings.
 */
namespace ITR6XmlToPdf
{
	[global::System.Drawing.ToolboxBitmap(typeof(global::CrystalDecisions.Shared.ExportOptions), "report.bmp")]
	public class CachedSchedule_10AA : global::System.ComponentModel.Component, global::CrystalDecisions.ReportSource.ICachedReport
	{
		public CachedSchedule_10AA()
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
				// Always false, and assigning true has no effect.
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
			// Builds a new Schedule_10AA and gives it this component's Site before returning it.
			// Nothing is cached inside this class.
			global::ITR6XmlToPdf.Schedule_10AA schedule_10AA = new global::ITR6XmlToPdf.Schedule_10AA();
			((global::System.ComponentModel.Component)schedule_10AA).Site = Site;
			return schedule_10AA;
		}
		public virtual string GetCustomizedCacheKey(global::CrystalDecisions.Shared.RequestContext request)
		{
			// Always null, whatever request is given.
			string result = null;
			return result;
		}
	}
}
