Namespace DataAccess.api.dba.dbd.env.osm.com.dui.bes.prs.cre.ars

    '<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub HelloWorldCompletedEventHandler(ByVal sender As Object, ByVal e As HelloWorldCompletedEventArgs)

    '<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIBCompletedEventHandler(ByVal sender As Object, ByVal e As dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIBCompletedEventArgs)
End Namespace
