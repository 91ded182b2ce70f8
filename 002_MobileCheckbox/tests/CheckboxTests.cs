using System;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.IO;
using System.Reflection;
using System.Web.UI;
using System.Web.UI.MobileControls;
using System.Web.UI.MobileControls.Adapters;
using System.Web.UI.WebControls;
using MobileCheckbox;
using Xunit;

public class CheckboxTests
{
    // A checkbox on a form of a mobile page requested by a device with the given markup.
    class Box : Checkbox
    {
        public void RunPreRender() { OnPreRender(EventArgs.Empty); }
    }

    static Box Host(string markup, bool javaScript = true, string action = "")
    {
        var page = new MobilePage();
        page.Device.PreferredRenderingType = markup;
        page.Device.JavaScript = javaScript;
        var form = new Form { ID = "main", Action = action };
        page.Controls.Add(form);
        var box = new Box { ID = "agree", Text = "I agree" };
        form.Controls.Add(box);
        return box;
    }

    static string Html(Checkbox box)
    {
        var text = new StringWriter();
        box.RenderControl(new HtmlMobileTextWriter(text));
        return text.ToString();
    }

    static string Wml(Checkbox box, WmlMobileTextWriter writer = null)
    {
        var text = new StringWriter();
        box.RenderControl(writer ?? new WmlMobileTextWriter(text));
        return text.ToString();
    }

    [Fact]
    public void StateLivesInViewStateWithDefaultsAndTextAlignRange()
    {
        var box = new Checkbox();
        Assert.Equal((false, false, true, "", TextAlign.Right), (box.AutoPostBack, box.Checked, box.Enabled, box.Text, box.TextAlign));
        box.Checked = true; box.Text = "Go"; box.Enabled = false; box.AutoPostBack = true; box.TextAlign = TextAlign.Left;
        Assert.Equal((true, true, false, "Go", TextAlign.Left), (box.AutoPostBack, box.Checked, box.Enabled, box.Text, box.TextAlign));
        Assert.Throws<ArgumentOutOfRangeException>(() => box.TextAlign = (TextAlign)7);
        Assert.Equal(TextAlign.Left, box.TextAlign);
    }

    [Fact]
    public void PostBackLoadsCheckedAndRaisesCheckedChanged()
    {
        var box = Host("html32");
        var changes = 0;
        box.CheckedChanged += (s, e) => changes++;
        var handler = (IPostBackDataHandler)box;
        Assert.True(handler.LoadPostData("agree", new NameValueCollection { { "agree", "on" } }));
        Assert.True(box.Checked);
        Assert.False(handler.LoadPostData("agree", new NameValueCollection { { "agree", "on" } }));
        Assert.True(handler.LoadPostData("agree", new NameValueCollection()));
        Assert.False(box.Checked);
        handler.RaisePostDataChangedEvent();
        Assert.Equal(1, changes);
    }

    [Fact]
    public void HtmlRendering()
    {
        var box = Host("html32");
        Assert.Equal("<input type=\"checkbox\" name=\"agree\">I agree<br>", Html(box));
        box.TextAlign = TextAlign.Left;
        box.Checked = true;
        box.Enabled = false;
        Assert.Equal("I agree<input type=\"checkbox\" name=\"agree\" checked disabled=\"disabled\"><br>", Html(box));
        var auto = Host("chtml10");
        auto.AutoPostBack = true;
        Assert.Equal("<input type=\"checkbox\" name=\"agree\" onClick=\"__doPostBack('agree','')\" language=\"javascript\">I agree<br>", Html(auto));
        Assert.IsType<ChtmlCheckboxAdapter>(auto.Adapter);
        var noScript = Host("html32", javaScript: false);
        noScript.AutoPostBack = true;
        Assert.DoesNotContain("onClick", Html(noScript));
    }

    [Fact]
    public void WmlRendering()
    {
        var box = Host("wml11");
        var writer = new WmlMobileTextWriter(new StringWriter());
        Assert.Equal("<select iname=\"agree\" title=\"I agree\" multiple=\"true\"><option>I agree</option></select><br/>", Wml(box));
        box.Checked = true;
        box.RenderControl(writer);
        Assert.Equal("1", writer.FormVariables["agree"]);
        var posting = Host("wml11", action: "next.aspx");
        posting.Checked = true;
        posting.BreakAfter = false;
        Assert.Equal("<select name=\"agree\" iname=\"__cb_agree\" ivalue=\"1\" title=\"I agree\" multiple=\"true\"><option>I agree</option></select>", Wml(posting));
        Assert.Equal("<select name=\"agree\" title=\"I agree\" multiple=\"true\"><option>I agree</option></select><br/>", Wml(Host("wml11", action: "next.aspx")));
        var disabled = Host("wml11");
        disabled.Enabled = false;
        Assert.Equal("", Wml(disabled));
    }

    class Probe : WmlCheckboxAdapter
    {
        public string PostBackValue { get { return GetPostBackValue(); } }
    }

    [Fact]
    public void WmlPostBackLoadsThroughTheAdapter()
    {
        var box = Host("wml11");
        var handler = (IPostBackDataHandler)box;
        Assert.True(handler.LoadPostData("agree", new NameValueCollection { { "agree", "1" } }));
        Assert.True(box.Checked);
        Assert.False(handler.LoadPostData("agree", new NameValueCollection()));
        Assert.True(box.Checked);
        Assert.True(handler.LoadPostData("agree", new NameValueCollection { { "agree", "" } }));
        Assert.False(box.Checked);

        var probe = new Probe { Control = box };
        probe.Render(new WmlMobileTextWriter(new StringWriter()));
        Assert.Null(probe.PostBackValue);
        var posting = Host("wml11", action: "next.aspx");
        probe = new Probe { Control = posting };
        probe.Render(new WmlMobileTextWriter(new StringWriter()));
        Assert.Equal("", probe.PostBackValue);
        posting.Checked = true;
        probe.Render(new WmlMobileTextWriter(new StringWriter()));
        Assert.Equal("1", probe.PostBackValue);
    }

    [Fact]
    public void DesignTimeHtml()
    {
        var box = new Checkbox { Text = "I agree", Checked = true };
        var designer = new CheckboxDesigner();
        designer.Initialize(box);
        Assert.Equal("<input type=\"checkbox\" checked=\"checked\">I agree", designer.GetDesignTimeHtml());
        box.TextAlign = TextAlign.Left;
        box.Checked = false;
        Assert.Equal("I agree<input type=\"checkbox\" >", designer.GetDesignTimeHtml());
    }

    [Fact]
    public void PreRenderRegistersForPostBackWhenEnabled()
    {
        var box = Host("html32");
        box.RunPreRender();
        var registered = (List<string>)typeof(Page).GetField("_requiresPostBack", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(box.Page);
        Assert.Equal(new[] { "agree" }, registered);
        var disabled = Host("html32");
        disabled.Enabled = false;
        disabled.RunPreRender();
        Assert.Null(typeof(Page).GetField("_requiresPostBack", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(disabled.Page));
    }
}
