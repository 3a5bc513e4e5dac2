Partial Public Class naija

    '''<summary>
    '''Head1 成员的自动生成的字段。
    '''若要修改，请将字段声明从设计器文件移动到代码隐藏文件。
    '''</summary>
    '''<remarks></remarks>
    Protected WithEvents Head1 As Global.System.Web.UI.HtmlControls.HtmlHead

    '''<summary>
    '''head 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要修改，请将字段声明从设计器文件移动到代码隐藏文件。
    '''</remarks>
    Protected WithEvents head As Global.System.Web.UI.WebControls.ContentPlaceHolder

    '''<summary>
    '''form1 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要修改，请将字段声明从设计器文件移动到代码隐藏文件。
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''ImageButton1 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要修改，请将字段声明从设计器文件移动到代码隐藏文件。
    '''</remarks>
    Protected WithEvents ImageButton1 As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''LinkButton12 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要修改，请将字段声明从设计器文件移动到代码隐藏文件。
    '''</remarks>
    Protected WithEvents LinkButton12 As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''LinkButton3 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要修改，请将字段声明从设计器文件移动到代码隐藏文件。
    '''</remarks>
    Protected WithEvents LinkButton3 As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''LinkButton4 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要修改，请将字段声明从设计器文件移动到代码隐藏文件。
    '''</remarks>
    Protected WithEvents LinkButton4 As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''LinkButton5 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要修改，请将字段声明从设计器文件移动到代码隐藏文件。
    '''</remarks>
    Protected WithEvents LinkButton5 As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''DropDownList1 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要修改，请将字段声明从设计器文件移动到代码隐藏文件。
    '''</remarks>
    Protected WithEvents DropDownList1 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''dropdown 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要修改，请将字段声明从设计器文件移动到代码隐藏文件。
    '''</remarks>
    Protected WithEvents dropdown As Global.System.Web.UI.WebControls.SqlDataSource

    '''<summary>
    '''Button1 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要修改，请将字段声明从设计器文件移动到代码隐藏文件。
    '''</remarks>
    Protected WithEvents Button1 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''LinkButton13 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要修改，请将字段声明从设计器文件移动到代码隐藏文件。
    '''</remarks>
    Protected WithEvents LinkButton13 As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''SiteMapPath1 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要修改，请将字段声明从设计器文件移动到代码隐藏文件。
    '''</remarks>
    Protected WithEvents SiteMapPath1 As Global.System.Web.UI.WebControls.SiteMapPath

    '''<summary>
    '''ContentPlaceHolder1 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要修改，请将字段声明从设计器文件移动到代码隐藏文件。
    '''</remarks>
    Protected WithEvents ContentPlaceHolder1 As Global.System.Web.UI.WebControls.ContentPlaceHolder

    '''<summary>
    '''LinkButton7 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要修改，请将字段声明从设计器文件移动到代码隐藏文件。
    '''</remarks>
    Protected WithEvents LinkButton7 As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''LinkButton8 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要修改，请将字段声明从设计器文件移动到代码隐藏文件。
    '''</remarks>
    Protected WithEvents LinkButton8 As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''LinkButton9 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要修改，请将字段声明从设计器文件移动到代码隐藏文件。
    '''</remarks>
    Protected WithEvents LinkButton9 As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''LinkButton10 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要修改，请将字段声明从设计器文件移动到代码隐藏文件。
    '''</remarks>
    Protected WithEvents LinkButton10 As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''LinkButton11 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要修改，请将字段声明从设计器文件移动到代码隐藏文件。
    '''</remarks>
    Protected WithEvents LinkButton11 As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''RSS 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要修改，请将字段声明从设计器文件移动到代码隐藏文件。
    '''</remarks>
    Protected WithEvents RSS As Global.System.Web.UI.WebControls.HyperLink

    '''<summary>
    '''Twitter 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要修改，请将字段声明从设计器文件移动到代码隐藏文件。
    '''</remarks>
    Protected WithEvents Twitter As Global.System.Web.UI.WebControls.HyperLink

    '''<summary>
    '''Facebook 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要修改，请将字段声明从设计器文件移动到代码隐藏文件。
    '''</remarks>
    Protected WithEvents Facebook As Global.System.Web.UI.WebControls.HyperLink

    '''<summary>
    '''Email 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要修改，请将字段声明从设计器文件移动到代码隐藏文件。
    '''</remarks>
    Protected WithEvents Email As Global.System.Web.UI.WebControls.HyperLink

End Class
