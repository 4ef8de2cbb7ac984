Option Strict On
Option Explicit On


Partial Public Class ChequeBookRequest

    '''<summary>
    '''uxMessageInfo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxMessageInfo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxChequeBookGrid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxChequeBookGrid As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''uxAccountNumberForDisplay control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxAccountNumberForDisplay As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxhdAccountType control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxhdAccountType As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''Literal1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Literal1 As Global.System.Web.UI.WebControls.Literal

    '''<summary>
    '''uxNoOfChequeBook control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxNoOfChequeBook As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Literal5 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Literal5 As Global.System.Web.UI.WebControls.Literal

    '''<summary>
    '''uxNoOfleaves control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxNoOfleaves As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''uxQuantityPerBook control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxQuantityPerBook As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxRemarks control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxRemarks As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxSubmit control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxSubmit As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''uxCancel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxCancel As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''uxselectedAccountID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxselectedAccountID As Global.System.Web.UI.WebControls.HiddenField
End Class
