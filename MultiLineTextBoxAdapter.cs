// Renders a multi-line TextBox as ASP.NET does: the new line after <textarea> goes out as part of
// the encoded text. Mono's TextBox writes it with WriteLine, so the writer's pending indentation
// lands inside the text area and a browser posts it back as part of the value. Global.asax gives
// it to every TextBox (Application_BeginRequest).
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.Adapters;
using System.Web.UI.WebControls;

public class MultiLineTextBoxAdapter : ControlAdapter
{
    protected override void Render(HtmlTextWriter writer)
    {
        TextBox box = (TextBox)Control;
        if (box.TextMode != TextBoxMode.MultiLine)
        {
            base.Render(writer);
            return;
        }
        box.RenderBeginTag(writer);
        HttpUtility.HtmlEncode(Environment.NewLine + box.Text, writer);
        box.RenderEndTag(writer);
    }
}
