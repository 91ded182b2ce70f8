// Stand-in for System.Web.UI.Design in System.Design: Mono's ControlDesigner throws
// NotImplementedException when constructed. Only the members CheckBox.cs uses.
using System.ComponentModel;

namespace System.Web.UI.Design
{
    /// <summary>Gives a visual designer the HTML that shows a control at design time.</summary>
    public class ControlDesigner
    {
        public IComponent Component { get; private set; }

        public virtual void Initialize(IComponent component)
        {
            Component = component;
        }

        public virtual string GetDesignTimeHtml()
        {
            return "[" + Component.GetType().Name + "]";
        }
    }

    /// <summary>The toolbox entry for a web control.</summary>
    public class WebControlToolboxItem
    {
    }
}
