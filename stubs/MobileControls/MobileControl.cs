// Stand-in for System.Web.UI.MobileControls (Mono's System.Web.Mobile holds no types): the mobile
// control base, its style and the mobile page and form, with the members CheckBox.cs calls.
using System;
using System.Web.UI;

namespace System.Web.UI.MobileControls
{
    public enum Alignment { NotSet, Left, Center, Right }

    /// <summary>The style a mobile control renders with: alignment, bold and italic.</summary>
    public class Style
    {
        public Alignment Alignment { get; set; }
        public bool Bold { get; set; }
        public bool Italic { get; set; }
    }

    /// <summary>What the requesting device can do; the runtime fills it from the request.</summary>
    public class MobileCapabilities
    {
        /// <summary>The markup the device takes: html32, chtml10 or wml11.</summary>
        public string PreferredRenderingType { get; set; } = "html32";
        public bool JavaScript { get; set; }
    }

    /// <summary>The page a mobile control lives on, with the device that requested it.</summary>
    public class MobilePage : Page
    {
        public MobileCapabilities Device { get; set; } = new MobileCapabilities();
    }

    /// <summary>What a device adapter does for its control.</summary>
    public interface IControlAdapter
    {
        MobileControl Control { get; set; }
        void Render(HtmlTextWriter writer);
        bool LoadPostData(string key, System.Collections.Specialized.NameValueCollection data, object controlPrivateData, out bool dataChanged);
    }

    /// <summary>
    /// A control rendered through a device adapter. The adapter is the class named for the
    /// device's markup and the control's type (Html, Chtml or Wml, then the type name, then
    /// "Adapter") in the control's namespace, as an adapter set maps them.
    /// </summary>
    public abstract class MobileControl : Control
    {
        private IControlAdapter adapter;
        private readonly Style style = new Style();

        public new IControlAdapter Adapter {
            get {
                if (adapter == null) {
                    MobilePage page = Page as MobilePage;
                    string markup = page == null ? "html32" : page.Device.PreferredRenderingType;
                    string prefix = markup.StartsWith("wml") ? "Wml" : markup.StartsWith("chtml") ? "Chtml" : "Html";
                    Type type = GetType();
                    Type adapterType = null;
                    while (adapterType == null && type != typeof(MobileControl)) {
                        adapterType = type.Assembly.GetType(type.Namespace + "." + prefix + type.Name + "Adapter");
                        type = type.BaseType;
                    }
                    if (adapterType == null)
                        throw new InvalidOperationException("No " + prefix + " adapter for " + GetType().Name);
                    adapter = (IControlAdapter)Activator.CreateInstance(adapterType);
                    adapter.Control = this;
                }
                return adapter;
            }
        }

        public Style Style { get { return style; } }

        public bool BreakAfter {
            get { object b = ViewState["BreakAfter"]; return b == null || (bool)b; }
            set { ViewState["BreakAfter"] = value; }
        }

        /// <summary>The mobile form that holds this control.</summary>
        public Form Form {
            get {
                for (Control c = this; c != null; c = c.Parent) {
                    Form form = c as Form;
                    if (form != null) return form;
                }
                return null;
            }
        }

        protected override void Render(HtmlTextWriter writer)
        {
            Adapter.Render(writer);
        }
    }

    /// <summary>A mobile form; Action is the URL it posts to (empty: back to the page).</summary>
    public class Form : MobileControl
    {
        public string Action {
            get { string a = (string)ViewState["Action"]; return a ?? String.Empty; }
            set { ViewState["Action"] = value; }
        }
    }
}
