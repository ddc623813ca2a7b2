// Stand-in for the ASP.NET mobile controls (System.Web.Mobile.dll is empty on Mono): the page and
// controls 007_mwWinProc uses, built on System.Web's own page and web controls.
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;

namespace System.Web.UI.MobileControls
{
    public class MobilePage : Page { }

    public class Form : HtmlForm { }

    public class Label : System.Web.UI.WebControls.Label { }

    public class TextBox : System.Web.UI.WebControls.TextBox { }

    public class Command : Button { }

    public class Link : HyperLink { }
}
