Partial Public Class WebForm7

    '''<summary>
    '''Div1 컨트롤입니다.
    '''</summary>
    '''<remarks>
    '''자동으로 생성됩니다.
    '''</remarks>
    Protected WithEvents Div1 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lblContents 컨트롤입니다.
    '''</summary>
    '''<remarks>
    '''자동으로 생성됩니다.
    '''</remarks>
    Protected WithEvents lblContents As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lblHomepage 컨트롤입니다.
    '''</summary>
    '''<remarks>
    '''자동으로 생성됩니다.
    '''</remarks>
    Protected WithEvents lblHomepage As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lblEmail 컨트롤입니다.
    '''</summary>
    '''<remarks>
    '''자동으로 생성됩니다.
    '''</remarks>
    Protected WithEvents lblEmail As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lblName 컨트롤입니다.
    '''</summary>
    '''<remarks>
    '''자동으로 생성됩니다.
    '''</remarks>
    Protected WithEvents lblName As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Image1 컨트롤입니다.
    '''</summary>
    '''<remarks>
    '''자동으로 생성됩니다.
    '''</remarks>
    Protected WithEvents Image1 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''Image3 컨트롤입니다.
    '''</summary>
    '''<remarks>
    '''자동으로 생성됩니다.
    '''</remarks>
    Protected WithEvents Image3 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''Image2 컨트롤입니다.
    '''</summary>
    '''<remarks>
    '''자동으로 생성됩니다.
    '''</remarks>
    Protected WithEvents Image2 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''ImageButton2 컨트롤입니다.
    '''</summary>
    '''<remarks>
    '''자동으로 생성됩니다.
    '''</remarks>
    Protected WithEvents ImageButton2 As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''ImageButton3 컨트롤입니다.
    '''</summary>
    '''<remarks>
    '''자동으로 생성됩니다.
    '''</remarks>
    Protected WithEvents ImageButton3 As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''ImageButton5 컨트롤입니다.
    '''</summary>
    '''<remarks>
    '''자동으로 생성됩니다.
    '''</remarks>
    Protected WithEvents ImageButton5 As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''ImageButton4 컨트롤입니다.
    '''</summary>
    '''<remarks>
    '''자동으로 생성됩니다.
    '''</remarks>
    Protected WithEvents ImageButton4 As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''ImageButton1 컨트롤입니다.
    '''</summary>
    '''<remarks>
    '''자동으로 생성됩니다.
    '''</remarks>
    Protected WithEvents ImageButton1 As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''lblSubject 컨트롤입니다.
    '''</summary>
    '''<remarks>
    '''자동으로 생성됩니다.
    '''</remarks>
    Protected WithEvents lblSubject As Global.System.Web.UI.HtmlControls.HtmlGenericControl
End Class
