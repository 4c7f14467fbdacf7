<%@ Page Language="VB" AutoEventWireup="false" CodeFile="Mandatoryfields.aspx.vb" Inherits="OP_Mandatoryfields" %>

<!DOCTYPE html PUBLIC "-//W3C//DTD XHTML 1.0 Transitional//EN" "http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd">


<html xmlns="http://www.w3.org/1999/xhtml">
<head id="head" runat="server">
    <meta name="viewport" content="width=device-width, initial-scale=1.0, maximum-scale=1.0, user-scalable=0" />
    <title>Mandatory field Updation</title>
    <link href="../css/EMRStyle.css" rel="stylesheet" type="text/css" />
     <link href="../css/EMRPatientRecord.css" rel="stylesheet" type="text/css" />
     <script src="../node_modules/jquery/jquery.min.js" type="text/javascript"></script>
             <link href="../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css" rel="stylesheet" type="text/css" />
              <link href="../CSS/jquery-DT-pagination.css" rel="stylesheet" type="text/css" />
      
    
  <script type="text/javascript">
      // Every message the server sends runs through ShowError.
      function ShowError(title, message) {
          alert(title + ': ' + message);
      }
      // Close has no server handler: a click closes the window instead of posting back. The
      // handler sits on the document, so it still works after UpdatePanel1 is refreshed.
      $(document).on('click', '#btclose', function () {
          window.close();
          return false;
      });
</script>

</head>
<body>
    <form id="form1" runat="server">
     <asp:ScriptManager ID="ScriptManager1" runat="server">
            </asp:ScriptManager>
            <asp:UpdateProgress ID="UpdateProgress1" runat="server">
                <ProgressTemplate>
                <div class="divLoadStatus">
                    Processing.. Please Wait...</div>
            </ProgressTemplate>
            </asp:UpdateProgress>
            <div id="divMessage" style="display:none;"></div>
            <asp:UpdatePanel ID="UpdatePanel1" runat="server">
                <ContentTemplate>
                   
         <div id="SummaryDiv" style="margin-top:35px;width:100%;box-sizing:border-box;padding:3px;">
                        
        
   
        
     <asp:Repeater ID="rptpat" runat="server">
              <headertemplate>
              <table style="width:100%;">
               <tr class="TRHeaderRow">
                 <td>Field</td>
                 <td>Mandatory</td>
               </tr>
              </headertemplate>
              <ItemTemplate>
               <tr  class="Selectedrow" > 
                 <td style="width: 10%;" colspan='<%# Convert.ToString(Container.DataItem("cspan"),System.Globalization.CultureInfo.CurrentCulture) %>' >
                   <input type="text" readonly="readonly" id="lblscreen" class="rptlabel" style="text-align:left; <%# Convert.ToString(Container.DataItem("HStyle"),System.Globalization.CultureInfo.CurrentCulture) %>" value='<%# Convert.ToString(Container.DataItem("MDC_FIELDDESC"),System.Globalization.CultureInfo.CurrentCulture) %>' />
       
                        <input type="hidden" id="hdnfield" runat="server" value='<%# Convert.ToString(Eval("MDC_FIELD"),System.Globalization.CultureInfo.CurrentCulture) %>' />  
                      <input type="hidden" id="hdnscreen" runat="server" value='<%# Convert.ToString(Eval("MDC_SCREEN"),System.Globalization.CultureInfo.CurrentCulture) %>' />  
                      <input type="hidden" id="hdnmodule" runat="server" value='<%# Convert.ToString(Eval("MDC_MODULE"),System.Globalization.CultureInfo.CurrentCulture) %>' />  
     </td>
   <td style ="width: 5%; display: <%# Convert.ToString(Container.DataItem("display"),System.Globalization.CultureInfo.CurrentCulture) %>"> 
     <asp:CheckBox ID="chkClose" runat="server" Checked='<%#IIf(Container.DataItem("MDC_REQ")="Y","true","false")%>' />
                                   
                  </td>
             </tr>
             </ItemTemplate>
             <footertemplate>
    </table>
    </footertemplate>
       </asp:Repeater>
  
               
               <table>
               <tr  class="TRHeaderRow">
                  
                  <td >
                      <asp:Button ID="btngenerate" runat="server" Text="Generate [Alt+S]"  UseSubmitBehavior="false" ToolTip = "Click here to generate" CssClass="NewButton" Style="height:30px;width:110px;" AccessKey="S" />
                  </td>
                  <td>
                        <asp:Button ID="Btupdate" runat="server" Text="Update [Alt+U]"  UseSubmitBehavior="false" ToolTip = "Click here to update" CssClass="NewButton" Style="height:30px;width:110px;" AccessKey="U" />
                  </td>
                  <td>
                         <asp:Button ID="btclose" runat="server" Text="Close [Alt+O]" AccessKey="O" ToolTip = "Click here to close" CssClass="NewButton" Style="height:30px; width:110px;"/>
                  </td>
              </tr>
           
    
              
          </table>

          </div> 
                  </ContentTemplate>
                </asp:UpdatePanel>
    </form>
</body>
</html>
