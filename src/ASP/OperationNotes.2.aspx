    <div id="DivWoundComplType" style="width: 44%; float: left;height: 208px; border-bottom-style: solid;
                                        border-bottom-color: rgb(226, 226, 226);">
                                    <table width="100%" class="FormHeading" style="margin-top: 0%;">
                                        <tr>
                                            <td style="width: 5%;">
                                                Wound Cmpl.
                                            </td>
                                            <td style="width: 43%;">
                                                <asp:Label ID="LblWoundComp" runat="server" Text="" CssClass="LabelHeading" ForeColor="#9f9f9f"
                                                    ToolTip="Select Wound Completion" Font-Bold="True" onclick="ShowLookup(this,'EMR.aspx?Page=LTYPE&LTYPE=TTYPE&ID=TCOMP&RPT=N','1')" ></asp:Label>
                                                <asp:HiddenField ID="HdnSCompSubCode" runat="server" Value="" />
                                            </td>
                                            <td style="width: 5%;">
                                                
                                            </td>
                                            <td style="width: 43%;">
                                                <asp:Label ID="LblWndType" runat="server" Text="" CssClass="LabelHeading" ForeColor="#9f9f9f"
                                                    ToolTip="Select Wound Completion" Font-Bold="True" onclick="ShowLookup(this,'EMR.aspx?Page=LTYPE&LTYPE=TTYPE&ID=TYPE&RPT=N','1')" ></asp:Label>
                                                <asp:HiddenField ID="HdnWndType" runat="server" Value="" />
                                                <asp:HiddenField ID="HdnWndTypeCode" runat="server" Value="" />
                                            </td>
                                            <td style="width: 18%;">
                                            </td>
                                        </tr>
                                        <tr>
                                            <td colspan="5">
                                                <div id="DivWndCompl" runat="server" style="height: 131px; overflow: scroll-y ; overflow-x: hidden;width: 100%;">
                                                    <asp:Repeater ID="RptWound" runat="server" >
                                                        <HeaderTemplate>
                                                            <table width="100%" class="Formtabletr">
                                                                <tr class="HeaderStyle">
                                                                    <td style="width: 5%;">
                                                                        S.No
                                                                    </td>
                                                                    <td style="width: 30%;">
                                                                        Wound Complication
                                                                    </td>
                                                                    <td style="width: 43%;">
                                                                        Wound Type
                                                                    </td>
                                                                    <td style="width: 10%;">
                                                                    </td>
                                                                </tr>
                                                        </HeaderTemplate>
                                                        <ItemTemplate>
                                                            <tr>
                                                                <td style="width: 5%;">
                                                                    <%# Container.ItemIndex+1%>
                                                                </td>
                                                                <td style="width: 30%;">
                                                                    <asp:Label ID="LblWound" runat="server" Text='<%#Container.DataItem("SM_DESC")%>'>
                                                                    </asp:Label>
                                                                    <input type="hidden" id="rptWoundCode" runat="server" value='<%# Convert.ToString(Container.DataItem("WO_CODE"))%>' />
                                                                </td>
                                                                <td style="width: 43%;">
                                                                    <asp:Label ID="LblStuture" runat="server" Text='<%#Container.DataItem("SM_DESC")%>'>
                                                                    </asp:Label>
                                                                    <input type="hidden" id="RptStutureCode" runat="server" value='<%# Convert.ToString(Container.DataItem("SM_CODE"))%>' />
                                                                </td>
                                                                <td style="width: 10%; padding-left: 3%">
                                                                    <asp:ImageButton CssClass="NewButton" Style="padding: 0px" ID="imgDelete" runat="server"
                                                                        ToolTip="Delete Row" ImageUrl="../Img/boxclose.png" CommandName="DeleteRow"
                                                                        CommandArgument='<%#Convert.ToString(Container.DataItem("WO_CODE") & Container.DataItem("SM_CODE"))%>' />
                                                                </td>
                                                            </tr>
                                                        </ItemTemplate>
                                                        <FooterTemplate>
                                            </FooterTemplate>
                                                    </asp:Repeater>
                                                </div>
                                            </td>
                                        </tr>
                                    </table>
                                </div>
                                <div id="DivImplantsUsed" runat="server" style="height: 143px; border-bottom-style: solid; border-bottom-color: rgb(226, 226, 226);">
                                    <table width="100%" class="FormHeading" style="margin-top: 0%;">
                                        <tr>
                                            <td style="width: 5%;">
                                                Implants Used
                                            </td>
                                            <td style="width: 30%;">
                                                <input id="TxtImplants" runat="server" style="width: 91%" type="text" />
                                            </td>
                                            <td style="width: 27%;">
                                                <input id="TxtSize" runat="server" type="text" style="width: 90%" maxlength="15" />
                                            </td>
                                            <td style="width: 27%;">
                                                <input id="TxtNo" runat="server" type="text" style="width: 90%" maxlength="10" />
                                            </td>
                                            <td style="width: 10%;">
                                                <input type="Button" value="Add" id="BtnImplants" runat="server"
                                                    style="width: 36px;display:none;" class="NewButton" />
                                            </td>
                                        </tr>
                                        <tr>
                                            <td colspan="5">
                                                <div style="height: 115px; overflow: auto; width: 100%">
                                                    <asp:Repeater ID="RptImplants" runat="server">
                                                        <HeaderTemplate>
                                            </HeaderTemplate>
                                                        <ItemTemplate>
                                                <tr>
                                                    <td style="width: 5%;">
                                                        <%#Container.ItemIndex + 1%>
                                                    </td>
                                                    <td style="width: 30%;">
                                                        <asp:Label ID="lblImplants" runat="server" Text='<%#Container.DataItem("IMPLANT_DESC")%>'>
                                                        </asp:Label>
                                                        <input type="hidden" id="rptImplantsCode" runat="server" value='<%#Convert.ToString(Container.DataItem("IMPLANT_CODE"))%>' />
                                                    </td>
                                                    <td style="width: 27%;">
                                                        <asp:Label ID="LblImplantsSize" runat="server" Text='<%#Container.DataItem("SIZES")%>'>
                                                        </asp:Label>
                                                    </td>
                                                    <td style="width: 27%;">
                                                        <asp:Label ID="LblImplantsNo" runat="server" Text='<%#Container.DataItem("TOTALNO")%>'>
                                                        </asp:Label>
                                                    </td>
                                                    <td style="width: 10%; padding-left: 14px">
                                                        <asp:ImageButton CssClass="NewButton" Style="padding: 0px" ID="imgDelete" runat="server"
                                                            ToolTip="Delete Row" ImageUrl="../Img/boxclose.png" CommandName="DeleteRow"
                                                            CommandArgument='<%#Convert.ToString(Container.DataItem("IMPLANT_CODE"))%>' />
                                                    </td>
                                                </tr>
                                            </ItemTemplate>
                                                        <FooterTemplate>
                                            </FooterTemplate>
                                                    </asp:Repeater>
                                    </table>
                                </div>
            <tr>
                            <td colspan="4">
                                <table width="100%">
                                    <tr>
                                        <td style="width: 30%;">
                                            Sponge Count
                                        </td>
                                        <td style="width: 16%;">
                                            <input type="checkbox" id="ChkSponge" runat="server" />
                                        </td>
                                        <td style="width: 16%;">
                                            Whom?
                                        </td>
                                        <td style="width: 37%;">
                                            <input type="text" id="txtSpongeCount" runat="server" class="ClsTextClear" maxlength="5"
                                                style="width: 10%" onkeypress="return numDotOnly(event);" />
                                            <input type="text" id="txtSpongeWhom" runat="server" style="width: 59%" maxlength="100"/>
                                        </td>
                                    </tr>
                                </table>
                            </td>
                        </tr>
                        <tr>
                            <td colspan="4">
                                <table width="100%">
                                    <tr>
                                        <td style="width: 18%;">
                                            Admitted
                                        </td>
                                        <td style="width: 14%;">
                                            <input type="checkbox" id="ChkAdmitted" runat="server" />
                                        </td>
                                        <td style="width: 12%;">
                                            
                                        </td>
                                        <td style="width: 27%;">
                                            
                                        </td>
                                        <td style="width: 10%;">
                                            Transfered
                                        </td>
                                        <td>
                                            <select id="CmbTransfer" runat="server" name="CmbTransfer" style="width: 80%">
                                            </select>
                                            <asp:HiddenField ID="HdnTransfer" runat="server" Value="" />
                                        </td>
                                        <td style="width: 12%;">
                                            Recovery
                                        </td>
                                        <td>
                                            <select id="CmbRecovery" runat="server" name="CmbRecovery" style="width: 85%">
                                            </select>
                                            <asp:HiddenField ID="HdnRecovery" runat="server" Value="" />
                                        </td>
                                    </tr>
                                    <tr>
                                        <td>
                                            Prepared By
                                        </td>
                                        <td colspan="3">
                                            <input type="text" Name="TxtPreparedBy" id="TxtPreparedBy" runat="server" style="width: 83%" />
                                        </td>
                                        <td style="width: 19%;" colspan="2">
                                            
                                        </td>
                                        <td style="width: 18%;">
                                            
                                        </td>
                                        <td style="width: 18%;">
