/*
 * Implements ICachedReport for Schedule_UD, so a report viewer or cache can create the layout and
 * query its caching settings. The settings are constants, and their setters discard assignments.
 * CreateReport is the only member that does work.
 */
using System.ComponentModel;
using System;
using CrystalDecisions.Shared;
using CrystalDecisions.ReportSource;
using CrystalDecisions.CrystalReports.Engine;
using System.Drawing.Design;
using System.Drawing;
using System.Drawing.Printing;
namespace ITR6XmlToPdf
{
    /// <summary>
    /// Toolbox image taken from the "report.bmp" resource near ExportOptions.
    /// </summary>
    [ToolboxBitmap(typeof(CrystalDecisions.Shared.ExportOptions), "report.bmp")]
    public class CachedSchedule_UD : Component, CrystalDecisions.ReportSource.ICachedReport
    {
        public CachedSchedule_UD()
        {
        }
        /// <summary>
        /// Fixed at true regardless of assignment.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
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
        /// Constant false; writes vanish.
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
        /// Returns DEFAULT_TIMEOUT from the library's cached-report constants.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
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
        /// Constructs a new Schedule_UD per call and passes along this component's Site. The
        /// returned document belongs to the caller.
        /// </summary>
        public virtual ReportDocument CreateReport()
        {
            ReportDocument rpt = new ITR6XmlToPdf.Schedule_UD();
            rpt.Site = this.Site;
            return rpt;
        }
        /// <summary>
        /// Null on every call, so requests do not alter the cache key.
        /// </summary>
        public virtual string GetCustomizedCacheKey(RequestContext request)
        {
            string key = null;
            return key;
        }
    }
}
