/*
 * Provides a cacheable factory for Schedule_FA_1. The Crystal Reports cache reads the constant
 * settings, asks for a key and calls CreateReport for each new document it needs. The setters have
 * no effect, so these values hold for every instance.
 */
namespace ITR6XmlToPdf
{
	[global::System.Drawing.ToolboxBitmap(typeof(global::CrystalDecisions.Shared.ExportOptions), "report.bmp")]
	public class CachedSchedule_FA_1 : global::System.ComponentModel.Component, global::CrystalDecisions.ReportSource.ICachedReport
	{
		public CachedSchedule_FA_1()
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
				// Uses the library's default timeout constant rather than a value of its own.
				return global::CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT;
			}
			set
			{
			}
		}
		public virtual global::CrystalDecisions.CrystalReports.Engine.ReportDocument CreateReport()
		{
			// Creates a fresh Schedule_FA_1 on every call and sites it in this component's
			// container. The caller owns the result.
			global::ITR6XmlToPdf.Schedule_FA_1 report = new global::ITR6XmlToPdf.Schedule_FA_1();
			((global::System.ComponentModel.Component)report).Site = Site;
			return report;
		}
		public virtual string GetCustomizedCacheKey(global::CrystalDecisions.Shared.RequestContext request)
		{
			// Always null, independent of the request.
			string result = null;
			return result;
		}
	}
}
