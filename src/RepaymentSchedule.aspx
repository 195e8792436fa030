<%@ Page Language="VB" AutoEventWireup="false" CodeFile="RepaymentSchedule.aspx.vb" Inherits="RepaymentSchedule" Theme="bank_theme1" %>

<!DOCTYPE html PUBLIC "-//W3C//DTD XHTML 1.0 Transitional//EN" "http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd">
<html xmlns="http://www.w3.org/1999/xhtml">
<head id="Head1" runat="server">
    <title>Joint Details</title>
    <link href="css/bootstrap.min.css" rel="stylesheet">
    <link rel="stylesheet" href="css/StyleSheet_Master.css" type="text/css" id="dynamicStyleSheet"
        runat="server" />
</head>
<body>
    <div id="body-container">
        <div class="container-fluid">
            <div class="row-fluid">
                <div class="span12">
                    <div class="row-fluid">
                        <div class="well">
                            <div>
                                <br />
                                <form id="form2" runat="server">

                                    <asp:Label ID="uxMessageInfo" runat="server" Font-Bold="True" Style="text-align: center"
                                        Text="Label" Visible="False" Width="611px" ForeColor="Red"></asp:Label>
                                    <br />

                                    <asp:GridView ID="uxEMIDetailsGrid" runat="server" AutoGenerateColumns="True" Width="612px">
                                    </asp:GridView>
                                </form>

                            </div>
                        </div>
                    </div>
                </div>
            </div>
        </div>
    </div>
</body>
</html>
