Partial Public Class NS_InfusionTransfustion

    '''<summary>
    '''ScriptManager1 control.
    '''</summary>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager

    '''<summary>
    '''divLoadMessage control.
    '''</summary>
    Protected WithEvents divLoadMessage As Global.System.Web.UI.UpdateProgress

    '''<summary>
    '''hdnIpNo control.
    '''</summary>
    Protected WithEvents hdnIpNo As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnPtNo control.
    '''</summary>
    Protected WithEvents hdnPtNo As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnUserName control.
    '''</summary>
    Protected WithEvents hdnUserName As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnPassword control.
    '''</summary>
    Protected WithEvents hdnPassword As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''divLbl_pId control.
    '''</summary>
    Protected WithEvents divLbl_pId As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divLbl_PatientName control.
    '''</summary>
    Protected WithEvents divLbl_PatientName As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''div_Doctor control.
    '''</summary>
    Protected WithEvents div_Doctor As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divLbl_IpNo control.
    '''</summary>
    Protected WithEvents divLbl_IpNo As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divLbl_AdmitDate control.
    '''</summary>
    Protected WithEvents divLbl_AdmitDate As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divLbl_NursingStation control.
    '''</summary>
    Protected WithEvents divLbl_NursingStation As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''div_RoomType control.
    '''</summary>
    Protected WithEvents div_RoomType As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Div_Room control.
    '''</summary>
    Protected WithEvents Div_Room As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divLbl_BedNo control.
    '''</summary>
    Protected WithEvents divLbl_BedNo As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''hdnPageState control.
    '''</summary>
    Protected WithEvents hdnPageState As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnDBCode control.
    '''</summary>
    Protected WithEvents hdnDBCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnItemName control.
    '''</summary>
    Protected WithEvents hdnItemName As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnActionState control.
    '''</summary>
    Protected WithEvents hdnActionState As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txt_StartTime control.
    '''</summary>
    Protected WithEvents txt_StartTime As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txt_EndTime control.
    '''</summary>
    Protected WithEvents txt_EndTime As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txt_doc control.
    '''</summary>
    Protected WithEvents txt_doc As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hdnDoCode control.
    '''</summary>
    Protected WithEvents hdnDoCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''rptr_InfusionTransfustionEntry control.
    '''</summary>
    Protected WithEvents rptr_InfusionTransfustionEntry As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''hidMinStartDate control.
    '''</summary>
    Protected WithEvents hidMinStartDate As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''Rptr_InfusionTransfusionHistory control.
    '''</summary>
    Protected WithEvents Rptr_InfusionTransfusionHistory As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''ViewButton control.
    '''</summary>
    Protected WithEvents ViewButton As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btnBack control.
    '''</summary>
    Protected WithEvents btnBack As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btnClearBack control.
    '''</summary>
    Protected WithEvents btnClearBack As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''btSave control.
    '''</summary>
    Protected WithEvents btSave As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''MsgButton control.
    '''</summary>
    Protected WithEvents MsgButton As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''UpdatePanel1 control.
    '''</summary>
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''txtUserId control.
    '''</summary>
    Protected WithEvents txtUserId As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtPassword control.
    '''</summary>
    Protected WithEvents txtPassword As Global.System.Web.UI.HtmlControls.HtmlInputPassword

    '''<summary>
    '''hidHasUser control.
    '''</summary>
    Protected WithEvents hidHasUser As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''btnVerify control.
    '''</summary>
    Protected WithEvents btnVerify As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''InfusionTransfusionForm control.
    '''</summary>
    Protected WithEvents InfusionTransfusionForm As Global.System.Web.UI.HtmlControls.HtmlForm
End Class
