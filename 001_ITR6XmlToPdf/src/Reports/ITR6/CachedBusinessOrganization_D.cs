/*
 * Makes BusinessOrganization_D available through ICachedReport, so report viewers and caches can
 * create the layout and read its caching settings. All settings are constants with empty setters.
 * The only behaviour lives in CreateReport.
 */
using System.ComponentModel;
using System;
using CrystalDecisions.Shared;
using CrystalDecisions.ReportSource;
using CrystalDecisions.CrystalReports.Engine;
using System.Drawing.Design;
using System.Drawing;
using System.Drawing.Printing;
namespace ITR6XmlToPdf.Reports.ITR6
{
    /// <summary>
    /// Toolbox icon read from the "report.bmp" resource beside ExportOptions.
    /// </summary>
    [ToolboxBitmap(typeof(CrystalDecisions.Shared.ExportOptions), "report.bmp")]
    public class CachedBusinessOrganization_D : Component, CrystalDecisions.ReportSource.ICachedReport
    {
        public CachedBusinessOrganization_D()
        {
        }
        /// <summary>
        /// Always true; writes are dropped.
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
        /// Constant false whatever is assigned.
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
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
        /// Returns the library value DEFAULT_TIMEOUT.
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
        /// Creates a fresh BusinessOrganization_D on every call and gives it this component's Site.
        /// The caller owns the returned document.
        /// </summary>
        public virtual ReportDocument CreateReport()
        {
            ReportDocument rpt = new ITR6XmlToPdf.Reports.ITR6.BusinessOrganization_D();
            rpt.Site = this.Site;
            return rpt;
        }
        /// <summary>
        /// Always null, so the request never changes the cache key.
        /// </summary>
        public virtual string GetCustomizedCacheKey(RequestContext request)
        {
            string key = null;
            return key;
        }
    }
}
