Partial Public Class Theatre_PreviouslyCompletedSurgeryList

    '''<summary>
    '''ScriptManager1 control.
    '''</summary>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager

    '''<summary>
    '''UpdateProgess1 control.
    '''</summary>
    Protected WithEvents UpdateProgess1 As Global.System.Web.UI.UpdateProgress

    '''<summary>
    '''hidHideResultRight control.
    '''</summary>
    Protected WithEvents hidHideResultRight As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''divTitle control.
    '''</summary>
    Protected WithEvents divTitle As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''DivRightCloseButton11 control.
    '''</summary>
    Protected WithEvents DivRightCloseButton11 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtPtNo control.
    '''</summary>
    Protected WithEvents txtPtNo As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtPtName control.
    '''</summary>
    Protected WithEvents txtPtName As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''cmbSearch control.
    '''</summary>
    Protected WithEvents cmbSearch As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''btnSearch control.
    '''</summary>
    Protected WithEvents btnSearch As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btnClear control.
    '''</summary>
    Protected WithEvents btnClear As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''divSerachData control.
    '''</summary>
    Protected WithEvents divSerachData As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lblPatientNo control.
    '''</summary>
    Protected WithEvents lblPatientNo As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lblPatientName control.
    '''</summary>
    Protected WithEvents lblPatientName As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divPatDetails control.
    '''</summary>
    Protected WithEvents divPatDetails As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''RptTestStatusMainList control.
    '''</summary>
    Protected WithEvents RptTestStatusMainList As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''upd1 control.
    '''</summary>
    Protected WithEvents upd1 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''hidPtNo control.
    '''</summary>
    Protected WithEvents hidPtNo As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidBmNo control.
    '''</summary>
    Protected WithEvents hidBmNo As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidBmcSlnoCommon control.
    '''</summary>
    Protected WithEvents hidBmcSlnoCommon As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''btnMailSend control.
    '''</summary>
    Protected WithEvents btnMailSend As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''UpdatePanel1 control.
    '''</summary>
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''DischargeRequest control.
    '''</summary>
    Protected WithEvents DischargeRequest As Global.System.Web.UI.HtmlControls.HtmlForm
End Class
