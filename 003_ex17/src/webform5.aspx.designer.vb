Partial Public Class WebForm5

    '''<summary>
    '''txtSubject 컨트롤입니다.
    '''</summary>
    '''<remarks>
    '''자동으로 생성됩니다.
    '''</remarks>
    Protected WithEvents txtSubject As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtHomepage 컨트롤입니다.
    '''</summary>
    '''<remarks>
    '''자동으로 생성됩니다.
    '''</remarks>
    Protected WithEvents txtHomepage As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtEmail 컨트롤입니다.
    '''</summary>
    '''<remarks>
    '''자동으로 생성됩니다.
    '''</remarks>
    Protected WithEvents txtEmail As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''imbWrite 컨트롤입니다.
    '''</summary>
    '''<remarks>
    '''자동으로 생성됩니다.
    '''</remarks>
    Protected WithEvents imbWrite As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''txtName 컨트롤입니다.
    '''</summary>
    '''<remarks>
    '''자동으로 생성됩니다.
    '''</remarks>
    Protected WithEvents txtName As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Image1 컨트롤입니다.
    '''</summary>
    '''<remarks>
    '''자동으로 생성됩니다.
    '''</remarks>
    Protected WithEvents Image1 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''Image2 컨트롤입니다.
    '''</summary>
    '''<remarks>
    '''자동으로 생성됩니다.
    '''</remarks>
    Protected WithEvents Image2 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''pswPassword 컨트롤입니다.
    '''</summary>
    '''<remarks>
    '''자동으로 생성됩니다.
    '''</remarks>
    Protected WithEvents pswPassword As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Form1 컨트롤입니다.
    '''</summary>
    '''<remarks>
    '''자동으로 생성됩니다.
    '''</remarks>
    Protected WithEvents Form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''txtContents 컨트롤입니다.
    '''</summary>
    '''<remarks>
    '''자동으로 생성됩니다.
    '''</remarks>
    Protected WithEvents txtContents As Global.System.Web.UI.HtmlControls.HtmlTextArea
End Class
