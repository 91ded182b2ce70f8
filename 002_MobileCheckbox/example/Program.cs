// Hosts the mobile checkbox on a mobile page, as the ASP.NET runtime would: renders it for an
// HTML and a WML device, then posts the form back ticked and unticked.
using System;
using System.Collections.Specialized;
using System.IO;
using System.Web.UI;
using System.Web.UI.MobileControls;
using System.Web.UI.MobileControls.Adapters;
using MobileCheckbox;

class Program
{
    static Checkbox Host(string markup)
    {
        var page = new MobilePage();
        page.Device.PreferredRenderingType = markup;
        page.Device.JavaScript = markup == "html32";
        var form = new Form { ID = "main" };
        page.Controls.Add(form);
        var box = new Checkbox { ID = "agree", Text = "I agree", AutoPostBack = true };
        form.Controls.Add(box);
        return box;
    }

    static void Main()
    {
        var html = new StringWriter();
        Host("html32").RenderControl(new HtmlMobileTextWriter(html));
        Console.WriteLine("HTML: " + html);

        var wml = new StringWriter();
        var wmlBox = Host("wml11");
        wmlBox.Checked = true;
        wmlBox.RenderControl(new WmlMobileTextWriter(wml));
        Console.WriteLine("WML:  " + wml);

        var box = Host("html32");
        box.CheckedChanged += (sender, e) => Console.WriteLine("CheckedChanged: Checked = " + box.Checked);
        var handler = (IPostBackDataHandler)box;
        foreach (var posted in new[] { "on", null })
        {
            var data = new NameValueCollection();
            if (posted != null) data["agree"] = posted;
            Console.WriteLine("Post back " + (posted == null ? "unticked" : "ticked") + ":");
            if (handler.LoadPostData("agree", data)) handler.RaisePostDataChangedEvent();
            Console.WriteLine("  Checked = " + box.Checked);
        }
    }
}
