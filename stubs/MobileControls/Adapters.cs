// Stand-in for System.Web.UI.MobileControls.Adapters (Mono's System.Web.Mobile holds no types):
// the HTML and WML control adapters and text writers, writing real markup.
using System;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.IO;
using System.Web;
using System.Web.UI;

namespace System.Web.UI.MobileControls.Adapters
{
    public abstract class ControlAdapter : IControlAdapter
    {
        public MobileControl Control { get; set; }
        public MobilePage Page { get { return (MobilePage)Control.Page; } }
        public MobileCapabilities Device { get { return Page.Device; } }
        public Style Style { get { return Control.Style; } }

        public abstract void Render(HtmlTextWriter writer);

        /// <summary>False: the control loads the posted value itself.</summary>
        public virtual bool LoadPostData(string key, NameValueCollection data, object controlPrivateData, out bool dataChanged)
        {
            dataChanged = false;
            return false;
        }
    }

    public class HtmlControlAdapter : ControlAdapter
    {
        public override void Render(HtmlTextWriter writer) { Render((HtmlMobileTextWriter)writer); }
        public virtual void Render(HtmlMobileTextWriter writer) { }
    }

    public class WmlControlAdapter : ControlAdapter
    {
        public override void Render(HtmlTextWriter writer) { Render((WmlMobileTextWriter)writer); }
        public virtual void Render(WmlMobileTextWriter writer) { }

        /// <summary>The value the form posts for the control; null when none is posted.</summary>
        protected virtual String GetPostBackValue() { return null; }
    }

    /// <summary>Writes HTML for a mobile device: layout as a div, style as b and i tags.</summary>
    public class HtmlMobileTextWriter : HtmlTextWriter
    {
        public HtmlMobileTextWriter(TextWriter writer) : base(writer, String.Empty) { }

        public void EnterLayout(Style style)
        {
            if (style.Alignment != Alignment.NotSet)
                Write("<div align=\"" + style.Alignment.ToString().ToLowerInvariant() + "\">");
        }

        public void ExitLayout(Style style)
        {
            if (style.Alignment != Alignment.NotSet)
                Write("</div>");
        }

        public void EnterStyle(Style style)
        {
            if (style.Bold) Write("<b>");
            if (style.Italic) Write("<i>");
        }

        public void ExitStyle(Style style, bool breakAfter)
        {
            if (style.Italic) Write("</i>");
            if (style.Bold) Write("</b>");
            if (breakAfter) WriteBreak();
        }

        public override void WriteBreak()
        {
            Write("<br>");
        }
    }

    /// <summary>Writes WML: select lists, style tags, and the form variables the card sets.</summary>
    public class WmlMobileTextWriter : HtmlTextWriter
    {
        private readonly IDictionary<string, string> formVariables = new Dictionary<string, string>();

        public WmlMobileTextWriter(TextWriter writer) : base(writer, String.Empty) { }

        /// <summary>The variables the card sets on entry (name to value).</summary>
        public IDictionary<string, string> FormVariables { get { return formVariables; } }

        public void AddFormVariable(String clientID, String value, bool generateRandomID)
        {
            formVariables[clientID] = value;
        }

        public void EnterStyle(Style style)
        {
            if (style.Bold) Write("<b>");
            if (style.Italic) Write("<i>");
        }

        public void ExitStyle(Style style)
        {
            if (style.Italic) Write("</i>");
            if (style.Bold) Write("</b>");
        }

        public void RenderBeginSelect(String name, String iname, String ivalue, String title, bool multiSelect)
        {
            Write("<select");
            if (name != null) WriteAttribute("name", name);
            if (iname != null) WriteAttribute("iname", iname);
            if (ivalue != null) WriteAttribute("ivalue", ivalue);
            if (!String.IsNullOrEmpty(title)) WriteAttribute("title", title, true);
            if (multiSelect) WriteAttribute("multiple", "true");
            Write(">");
        }

        public void RenderSelectOption(String text)
        {
            Write("<option>" + HttpUtility.HtmlEncode(text) + "</option>");
        }

        public void RenderEndSelect(bool breakAfter)
        {
            Write("</select>");
            if (breakAfter) Write("<br/>");
        }
    }
}
