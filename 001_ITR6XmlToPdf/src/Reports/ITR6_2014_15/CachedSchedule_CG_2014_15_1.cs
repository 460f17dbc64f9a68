/*
 * Exposes Schedule_CG_2014_15_1 through the ICachedReport contract, so Crystal viewers and caches
 * can create it on demand and read its caching settings. Each setting is a fixed value, and the
 * empty setters ignore any change. Only CreateReport builds anything.
 */
using System.ComponentModel;
using System;
using CrystalDecisions.Shared;
using CrystalDecisions.ReportSource;
using CrystalDecisions.CrystalReports.Engine;
using System.Drawing.Design;
using System.Drawing;
using System.Drawing.Printing;
namespace ITR6XmlToPdf.Reports.ITR6_2014_15
{
    /// <summary>
    /// Toolbox icon comes from the "report.bmp" resource beside ExportOptions.
    /// </summary>
    [ToolboxBitmap(typeof(CrystalDecisions.Shared.ExportOptions), "report.bmp")]
    public class CachedSchedule_CG_2014_15_1 : Component, CrystalDecisions.ReportSource.ICachedReport
    {
        public CachedSchedule_CG_2014_15_1()
        {
        }
        /// <summary>
        /// Constant true; writes have no effect.
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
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
        /// <summary>
        /// Always false, regardless of what is assigned.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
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
        /// <summary>
        /// Hands back the library's DEFAULT_TIMEOUT constant, not a value kept by this class.
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual TimeSpan CacheTimeOut
        {
            get
            {
                return CachedReportConstants.DEFAULT_TIMEOUT;
            }
            set
            {
            }
        }
        /// <summary>
        /// Makes a new Schedule_CG_2014_15_1 on each call and gives it this component's Site.
        /// Repeated calls never return the same instance, and the caller owns the result.
        /// </summary>
        public virtual ReportDocument CreateReport()
        {
            ReportDocument rpt = new ITR6XmlToPdf.Reports.ITR6_2014_15.Schedule_CG_2014_15_1();
            rpt.Site = this.Site;
            return rpt;
        }
        /// <summary>
        /// Returns null every time, so the request contributes nothing to the key.
        /// </summary>
        public virtual string GetCustomizedCacheKey(RequestContext request)
        {
            string key = null;
            return key;
        }
    }
}
