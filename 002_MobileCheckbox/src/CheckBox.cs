/*
 * A checkbox control for mobile pages stores its checked, enabled, text, alignment and
 * auto-postback settings in view state, and leaves the markup to device adapters. When the control
 * is enabled, OnPreRender registers it for postback data. On postback, LoadPostData asks the
 * adapter first and parses the posted value itself only if the adapter leaves it unhandled. A true
 * result makes the page later call RaisePostDataChangedEvent, which raises CheckedChanged. The
 * HTML adapter writes an input element, and the cHTML adapter reuses it unchanged. The WML adapter
 * renders a select list with one option and parses its own posted values, and a designer builds
 * preview markup from the same properties.
 */
using System;
using System.Collections.Specialized;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.MobileControls;
using System.Web.UI.MobileControls.Adapters;
using System.ComponentModel;
using System.Web.UI.Design;

namespace MobileCheckbox
{
    [
    ToolboxData("<{0}:Checkbox runat=\"server\"></{0}:Checkbox>"),
    PersistChildren(false), ParseChildren(true),
    DefaultProperty("Text"),
    Description("A mobile Checkbox control."),
    ToolboxItemAttribute(typeof(WebControlToolboxItem)),
    Designer(typeof(CheckboxDesigner))
    ]
    public class Checkbox : MobileControl, IPostBackDataHandler
    {
        /// <summary>
        /// Shared static key for this control's handler list in Events, so every Checkbox instance
        /// stores and finds CheckedChanged handlers under the same object.
        /// </summary>
        private static readonly object EventCheckChanged = new object();
        
        [
        Description("Automatically posts back to the server when the control is clicked"),
        Category("Behavior"),
        DefaultValue(false)        
        ]
        public virtual bool AutoPostBack {
            get {
                // When nothing is stored, each getter returns its default: false here and for
                // Checked, true for Enabled, empty for Text, Right for TextAlign.
                object autoPostBack = ViewState["AutoPostBack"];
                return ((autoPostBack == null) ? false : (bool)autoPostBack);
            }
            set {
                ViewState["AutoPostBack"] = value;
            }
        }

        [
        DefaultValue(false),
        Description("The checked state of the control."),
        Category("Misc")
        ]
        public virtual bool Checked {
            get {
                object checkedState = ViewState["Checked"];
                return ((checkedState == null) ? false : (bool)checkedState);
            }
            set {
                ViewState["Checked"] = value;
            }
        }
        
        [
        Description("The enabled state of the control."),
        Category("Behavior"),
        DefaultValue(true)
        ]
        public virtual bool Enabled {
            get {
                object enabled = ViewState["Enabled"];
                return ((enabled == null) ? true : (bool)enabled);
            }
            set {
                ViewState["Enabled"] = value;
            }
        }
        
        [
        DefaultValue(""),
        Description("The text label shown with the checkbox."),
        Category("Appearance")
        ]
        public virtual string Text {
            get {
                string text = (string)ViewState["Text"];
                return ((text != null) ? text : String.Empty);
            }
            set {
                ViewState["Text"] = value;
            }
        }
        
        [
        DefaultValue(TextAlign.Right),
        Description("The alignment of the text label in respect to the checkbox"),
        Category("Appearance")
        ]
        public virtual TextAlign TextAlign {
            get {
                object align = ViewState["TextAlign"];
               
                return ((align == null) ? TextAlign.Right : (TextAlign)align);
            }
            set {
                // Rejects any value outside the Left to Right range, such as an integer cast to
                // TextAlign that is not a defined member, before it reaches view state.
                if(value < TextAlign.Left || value > TextAlign.Right)
                    throw new ArgumentOutOfRangeException("value");
                    
                ViewState["TextAlign"] = value;
            }
        }

        [Description("Checkbox checked property changed"), Category("Action")]
        public event EventHandler CheckedChanged {
            add {
                Events.AddHandler(EventCheckChanged, value);
            }
            remove {
                Events.RemoveHandler(EventCheckChanged, value);
            }
        }

        void IPostBackDataHandler.RaisePostDataChangedEvent()
        {
                // The page calls this only after LoadPostData returned true, so CheckedChanged
                // fires only on postbacks where the checked state changed.
                OnCheckChanged(EventArgs.Empty);
        }

        bool IPostBackDataHandler.LoadPostData(string key, NameValueCollection data)
        {
            bool dataChanged;
            bool handled;

            // Give the device adapter a chance to load the input directly
            handled = Adapter.LoadPostData(key, data, null, out dataChanged);

            // An unhandled post counts any non-empty value under the key as checked, and a missing
            // or empty value as unchecked. For example, if Checked was true and data[key] is null,
            // postedChecked is false, dataChanged becomes true and Checked is cleared.
            if (!handled)
            {
                string postedValue = data[key];
                bool postedChecked = (postedValue != null  &&  postedValue.Length > 0);

                dataChanged = (postedChecked != Checked);
                Checked = postedChecked;
            }

            return dataChanged;    
    }

        protected virtual void OnCheckChanged(EventArgs e)
        {
            // Null when no handler has been added, so the check below avoids invoking a missing
            // delegate.
            EventHandler checkChanged = (EventHandler)Events[EventCheckChanged];
            
            if (checkChanged != null)
            {
                checkChanged(this, e);
            }
        }

        protected override void OnPreRender(EventArgs e)
        {
            base.OnPreRender(e);

            // RegisterRequiresPostBack makes the page call LoadPostData even when the key is
            // absent from the form, which is how a box that was unchecked gets detected. Disabled
            // controls are not registered, so their stored state stays unchanged.
            if (Page != null && this.Enabled)
            {
                Page.RegisterRequiresPostBack(this);
            }
        }
    }

    public class CheckboxDesigner : ControlDesigner
    {
        /// <summary>
        /// Set in Initialize; GetDesignTimeHtml and RenderInput read it, so they depend on
        /// Initialize having run first.
        /// </summary>
        Checkbox checkbox;

        public override void Initialize(System.ComponentModel.IComponent component)
        {
            checkbox = (Checkbox)component;
            base.Initialize(component);
        }

        protected void RenderInput(System.Text.StringBuilder html)
        {
            html.Append("<input type=\"checkbox\" ");

            if(checkbox.Checked)
                html.Append("checked=\"checked\"");
                
            html.Append(">");
        }
        
        public override String GetDesignTimeHtml()
        {
            System.Text.StringBuilder html = new System.Text.StringBuilder();
            
            // Left puts the text before the box; every other value puts it after.
            if(checkbox.TextAlign == TextAlign.Left)
            {
                html.Append(checkbox.Text);
                RenderInput(html);
            }
            else
            {
                RenderInput(html);
                html.Append(checkbox.Text);
            }

            return html.ToString();
        }
    }

    public class HtmlCheckboxAdapter : System.Web.UI.MobileControls.Adapters.HtmlControlAdapter
    {
        /// <summary>
        /// Hides the base Control with a typed view, and the cast throws if this adapter is
        /// attached to a control that is not a Checkbox.
        /// </summary>
        protected new Checkbox Control {
            get {
                return (Checkbox)base.Control;
            }
        }

        protected void RenderLabel(HtmlMobileTextWriter writer)
        {
            // The text is encoded, so characters such as < appear literally instead of becoming
            // markup.
            writer.WriteEncodedText(Control.Text);
        }

        protected void RenderInput(HtmlMobileTextWriter writer, string renderName)
        {
            writer.WriteBeginTag("input");
            writer.WriteAttribute("type", "checkbox");
            // The field is named with the control's UniqueID, so the browser posts its value under
            // the key the control reads in LoadPostData.
            writer.WriteAttribute("name", renderName);

            if(Control.Checked)
                writer.Write(" checked");

            if(!Control.Enabled)
                writer.WriteAttribute("disabled", "disabled");
                
            // The client-side postback hook is added only when the device reports JavaScript
            // support; otherwise the new state arrives only with the next form submit.
            if(Control.AutoPostBack && Device.JavaScript)
            {
                String onClickEvent = Page.GetPostBackClientEvent(this.Control, "");
                writer.WriteAttribute("onClick", onClickEvent);
                writer.WriteAttribute("language", "javascript");
            }
            
            writer.Write(">");
        }

        public override void Render(HtmlMobileTextWriter writer)
        {
            String postName = this.Control.UniqueID;

            // Layout and style are entered here and exited in reverse order at the end, so the two
            // stay nested.
            writer.EnterLayout(Style);
            writer.EnterStyle(Style);

            if(Control.TextAlign == TextAlign.Left)
            {
                RenderLabel(writer);
                RenderInput(writer, postName);
            }
            else
            {
                RenderInput(writer, postName);
                RenderLabel(writer);
            }
                
            // BreakAfter decides whether a line break follows the label and box.
            if(Control.BreakAfter)
                writer.WriteBreak();
            writer.ExitStyle(Style, false);
            writer.ExitLayout(Style);
        }
    }

    /// <summary>
    /// cHTML devices get exactly the HTML rendering.
    /// </summary>
    public class ChtmlCheckboxAdapter : HtmlCheckboxAdapter
    {
    }
    
    public class WmlCheckboxAdapter : WmlControlAdapter
    {
        /// <summary>
        /// Render sets this to "1" when the box is checked and to null otherwise, and
        /// GetPostBackValue reads it, so that method's result reflects the last Render call.
        /// </summary>
        String ivalue = null;

        /// <summary>
        /// Prefix for the form variable name used when the form has an Action.
        /// </summary>
        private const string ClientPrefix = "__cb_";

        protected new Checkbox Control {
            get {
                return (Checkbox)base.Control;
            }
        }

        public override void Render(WmlMobileTextWriter writer)
        {
            // A disabled control renders nothing at all on WML.
            if(!this.Control.Enabled)
                return;
                
            ivalue = null;
            
            if(this.Control.Checked)
                ivalue = "1";
            
            writer.EnterStyle(this.Style);

            // A non-empty form Action selects the formatted postback path.
            bool postBackFormat = (Control.Form.Action != String.Empty);

            if(postBackFormat) // device supports postback formatting
            {
                if(ivalue != null) // checked, include prefix so postData wont be ignored by parser
                {
                    String fullName = ClientPrefix + this.Control.ClientID;
                    writer.AddFormVariable(fullName, ivalue, false);
                    writer.RenderBeginSelect(this.Control.ClientID, fullName, ivalue, this.Control.Text, true);
                }
                else // unselected checkbox, use UIDs so we can detect this case
                {
                    writer.RenderBeginSelect(this.Control.ClientID, null, null, this.Control.Text, true);
                }
            }
            else
            {
                // this device has no formatting support, save postback with return url
                // in a form variable same as the control UID
                if(ivalue != null)
                    writer.AddFormVariable(Control.ClientID, ivalue, false);

                // Without an Action, the select's value variable is the ClientID itself, and it
                // starts as "1" when the box is checked.
                writer.RenderBeginSelect(null, this.Control.ClientID, ivalue, this.Control.Text, true);
            }
            
            writer.RenderSelectOption(this.Control.Text);
            writer.RenderEndSelect(this.Control.BreakAfter);
            writer.ExitStyle(this.Style);
        }

        public override bool LoadPostData(string key, NameValueCollection data, object controlPrivateData, out bool dataChanged)
        {
            // This method always returns true, so Checkbox.LoadPostData never uses its own parsing
            // when this adapter is active.
            bool handled = true;		//If error or not checked get out
            dataChanged = false;

            string[] postdata = data.GetValues(key);
            // With no values under the key, nothing changes and dataChanged stays false.
            if(postdata == null || postdata.Length==0)
            {
                return handled;
            }
            string itemValue = postdata[0];

            // An empty value means unchecked, "1" means checked, and any other value leaves
            // Checked as it was. For example, if Checked is true and "" is posted, dataChanged
            // becomes true and Checked becomes false.
            if(itemValue == string.Empty)
            {
                dataChanged = Control.Checked;
                Control.Checked=false;
            }
            else if(itemValue=="1")
            {
                dataChanged = (!Control.Checked);
                this.Control.Checked=true;
            }

            return handled;
        }
        protected override String GetPostBackValue()
        {
            // Returns null only when the form has no Action and view state is enabled up the whole
            // parent chain; otherwise it returns "1" when checked or an empty string when not.
            if (Control.Form.Action.Length == 0 && IsViewStateEnabled()) {
                // post is not formatted, value will be read from viewstate
                return null;
            }
            return (ivalue == null) ? String.Empty : ivalue; // tell WmlControlAdapter value is implicit
        }

        private bool IsViewStateEnabled()
        {
            // Walks from this control up through each parent and returns false at the first one
            // with EnableViewState turned off.
            Control current = Control;
            while (current != null) {
                if (!current.EnableViewState) {
                    return false;
                }
                current = current.Parent;
            }
            return true;
        }
    }
}
