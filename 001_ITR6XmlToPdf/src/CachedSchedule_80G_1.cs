/*
 * Wraps Schedule_80G_1 in a designer component that implements ICachedReport. Crystal viewers and
 * caches can then create the donations layout and read constant caching settings. Every setter is
 * empty, so configured values never take effect.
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
    /// Uses "report.bmp" from the ExportOptions assembly as the toolbox icon.
    /// </summary>
    [ToolboxBitmap(typeof(CrystalDecisions.Shared.ExportOptions), "report.bmp")]
    public class CachedSchedule_80G_1 : Component, CrystalDecisions.ReportSource.ICachedReport
    {
        public CachedSchedule_80G_1()
        {
        }
        /// <summary>
        /// Constant true; assignment is ignored.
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
        /// Always false, and the setter has no body.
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
        /// Supplies the library's DEFAULT_TIMEOUT rather than a stored value.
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
        /// Builds a new Schedule_80G_1 on each call and shares this component's Site with it. Every
        /// caller gets and owns a separate document.
        /// </summary>
        public virtual ReportDocument CreateReport()
        {
            ReportDocument rpt = new ITR6XmlToPdf.Schedule_80G_1();
            rpt.Site = this.Site;
            return rpt;
        }
        /// <summary>
        /// Returns null, leaving the request out of the cache key.
        /// </summary>
        public virtual string GetCustomizedCacheKey(RequestContext request)
        {
            string key = null;
            return key;
        }
    }
}
