Option Strict On
Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope>
    Public Class chequebookrequest_aspx
        Inherits Global.ChequeBookRequest
        Implements System.Web.SessionState.IRequiresSessionState

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/ChequeBookRequest.aspx"
            If Not chequebookrequest_aspx.__initialized Then
                chequebookrequest_aspx.__stringResource = Me.ReadStringResource()
                Dim dependencies As String() = New String(7) {}
                dependencies(0) = "~/ChequeBookRequest.aspx"
                dependencies(1) = "~/HelpDesk.master"
                dependencies(2) = "~/HelpDesk.master.vb"
                dependencies(3) = "~/UserControls/HorizontalMenu.ascx"
                dependencies(4) = "~/UserControls/HorizontalMenu.ascx.vb"
                dependencies(5) = "~/UserControls/VerticalMenu.ascx"
                dependencies(6) = "~/UserControls/VerticalMenu.ascx.vb"
                dependencies(7) = "~/ChequeBookRequest.aspx.vb"
                chequebookrequest_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                chequebookrequest_aspx.__initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode>
        Private Function __BuildControluxMessageInfo() As Label
            Dim ctrl As New Label()
            Me.uxMessageInfo = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxMessageInfo"
            ctrl.Text = ""
            ctrl.Visible = True
            ctrl.Font.Bold = True
            ctrl.ForeColor = System.Drawing.Color.Red
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control5() As RadioButton
            Dim ctrl As New RadioButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxselectrdo"
            ctrl.AutoPostBack = True
            CType(ctrl, IAttributeAccessor).SetAttribute("onclick", "RadioCheck(this);")
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control6() As HiddenField
            Dim ctrl As New HiddenField()
            ctrl.TemplateControl = Me
            ctrl.ID = "hidgridaccountId"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control6
            Return ctrl
        End Function

        Public Sub __DataBinding__control6(sender As Object, e As EventArgs)
            Dim container As IDataItemContainer
            Dim target As HiddenField = CType(sender, HiddenField)
            container = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(Me.Eval("AccountId"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control4(__ctrl As Control)
            Dim selectRadio As RadioButton
            Dim accountIdField As HiddenField
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            selectRadio = Me.__BuildControl__control5()
            parser.AddParsedSubObject(selectRadio)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            accountIdField = Me.__BuildControl__control6()
            parser.AddParsedSubObject(accountIdField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        End Sub

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control7(__ctrl As TableItemStyle)
            __ctrl.CssClass = "selnora-th"
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control3() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control4), Nothing)
            Me.__BuildControl__control7(field.HeaderStyle)
            Return field
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control9(__ctrl As TableItemStyle)
            __ctrl.CssClass = "selnora-th"
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control10(__ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control8() As BoundField
            Dim field As New BoundField()
            field.HeaderText = "Account Number"
            field.DataField = "FullAccountNumber"
            Me.__BuildControl__control9(field.HeaderStyle)
            Me.__BuildControl__control10(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control12(__ctrl As TableItemStyle)
            __ctrl.CssClass = "selnora-th"
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control11() As BoundField
            Dim field As New BoundField()
            field.HeaderText = "Account Type"
            field.DataField = "AccountType"
            Me.__BuildControl__control12(field.HeaderStyle)
            Return field
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control14(__ctrl As TableItemStyle)
            __ctrl.CssClass = "selnora-th"
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control13() As BoundField
            Dim field As New BoundField()
            field.HeaderText = "Branch Name"
            field.DataField = "BranchName"
            Me.__BuildControl__control14(field.HeaderStyle)
            Return field
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control17() As LinkButton
            Dim ctrl As New LinkButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxShowBalance"
            CType(ctrl, IAttributeAccessor).SetAttribute("AutoPostBack", "true")
            ctrl.Text = "Show Balance"
            ctrl.CommandName = "Edit"
            ctrl.CausesValidation = False
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control18() As HiddenField
            Dim ctrl As New HiddenField()
            ctrl.TemplateControl = Me
            ctrl.ID = "hdBalance"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control18
            Return ctrl
        End Function

        Public Sub __DataBinding__control18(sender As Object, e As EventArgs)
            Dim container As IDataItemContainer
            Dim target As HiddenField = CType(sender, HiddenField)
            container = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(Me.Eval("Balance"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control19() As LinkButton
            Dim ctrl As New LinkButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxHideBalance"
            CType(ctrl, IAttributeAccessor).SetAttribute("AutoPostBack", "true")
            ctrl.Text = "Hide Balance"
            ctrl.CommandName = "Edit"
            ctrl.Visible = False
            ctrl.CausesValidation = False
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control16(__ctrl As Control)
            Dim showBalance As LinkButton
            Dim balanceField As HiddenField
            Dim hideBalance As LinkButton
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            showBalance = Me.__BuildControl__control17()
            parser.AddParsedSubObject(showBalance)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            balanceField = Me.__BuildControl__control18()
            parser.AddParsedSubObject(balanceField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            hideBalance = Me.__BuildControl__control19()
            parser.AddParsedSubObject(hideBalance)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        End Sub

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control20(__ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.CssClass = "selnora-th"
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control15() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control16), Nothing)
            field.HeaderText = "Balance"
            Me.__BuildControl__control20(field.HeaderStyle)
            Return field
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control2(__ctrl As DataControlFieldCollection)
            Dim selectField As TemplateField = Me.__BuildControl__control3()
            __ctrl.Add(selectField)
            Dim accountNumberField As BoundField = Me.__BuildControl__control8()
            __ctrl.Add(accountNumberField)
            Dim accountTypeField As BoundField = Me.__BuildControl__control11()
            __ctrl.Add(accountTypeField)
            Dim branchNameField As BoundField = Me.__BuildControl__control13()
            __ctrl.Add(branchNameField)
            Dim balanceField As TemplateField = Me.__BuildControl__control15()
            __ctrl.Add(balanceField)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControluxChequeBookGrid() As GridView
            Dim ctrl As New GridView()
            Me.uxChequeBookGrid = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxChequeBookGrid"
            ctrl.Width = New Unit(100.0, UnitType.Percentage)
            ctrl.AutoGenerateColumns = False
            ctrl.PageSize = 5
            ctrl.DataKeyNames = New String() {"OrgElementId"}
            ctrl.AllowPaging = True
            Me.__BuildControl__control2(ctrl.Columns)
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControluxAccountNumberForDisplay() As Label
            Dim ctrl As New Label()
            Me.uxAccountNumberForDisplay = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxAccountNumberForDisplay"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControluxhdAccountType() As HiddenField
            Dim ctrl As New HiddenField()
            Me.uxhdAccountType = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "uxhdAccountType"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlLiteral1() As Literal
            Dim ctrl As New Literal()
            Me.Literal1 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "Literal1"
            ctrl.Text = "Number Of ChequeBook:"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControluxNoOfChequeBook() As DropDownList
            Dim ctrl As New DropDownList()
            Me.uxNoOfChequeBook = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxNoOfChequeBook"
            ctrl.CssClass = "form-control"
            ctrl.CausesValidation = False
            ctrl.EnableTheming = True
            ctrl.Font.Bold = True
            ctrl.AppendDataBoundItems = True
            ctrl.AutoPostBack = True
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlLiteral5() As Literal
            Dim ctrl As New Literal()
            Me.Literal5 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "Literal5"
            ctrl.Text = "Number Of Leaves Per Book:"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControluxNoOfleaves() As DropDownList
            Dim ctrl As New DropDownList()
            Me.uxNoOfleaves = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxNoOfleaves"
            ctrl.CssClass = "form-control"
            ctrl.CausesValidation = False
            ctrl.EnableTheming = True
            ctrl.Font.Bold = True
            ctrl.AppendDataBoundItems = True
            ctrl.AutoPostBack = False
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control23() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("class", "bold")
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl("Quantity Per Book<span style=""color: red"">*</span>" & vbCrLf & "                    "))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControluxQuantityPerBook() As TextBox
            Dim ctrl As New TextBox()
            Me.uxQuantityPerBook = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "form-control"
            ctrl.ID = "uxQuantityPerBook"
            ctrl.MaxLength = 3
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-bottom: -15px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control24() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            Dim quantityBox As TextBox
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                         " & vbCrLf & "                        "))
            quantityBox = Me.__BuildControluxQuantityPerBook()
            parser.AddParsedSubObject(quantityBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                       " & vbCrLf & "                    "))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control22(__ctrl As HtmlTableCellCollection)
            Dim labelCell As HtmlTableCell = Me.__BuildControl__control23()
            __ctrl.Add(labelCell)
            Dim inputCell As HtmlTableCell = Me.__BuildControl__control24()
            __ctrl.Add(inputCell)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control21() As HtmlTableRow
            Dim row As New HtmlTableRow()
            row.TemplateControl = Me
            CType(row, IAttributeAccessor).SetAttribute("class", "bg2")
            row.Visible = False
            Me.__BuildControl__control22(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControluxRemarks() As TextBox
            Dim ctrl As New TextBox()
            Me.uxRemarks = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "form-control"
            ctrl.ID = "uxRemarks"
            ctrl.TextMode = TextBoxMode.MultiLine
            ctrl.Width = New Unit(300.0, UnitType.Pixel)
            ctrl.Height = New Unit(50.0, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControluxSubmit() As Button
            Dim ctrl As New Button()
            Me.uxSubmit = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxSubmit"
            ctrl.CssClass = "btn btn-default"
            ctrl.Text = "Submit"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControluxCancel() As Button
            Dim ctrl As New Button()
            Me.uxCancel = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxCancel"
            ctrl.CssClass = "btn btn-default"
            ctrl.Text = "Cancel"
            ctrl.CausesValidation = False
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControluxselectedAccountID() As HiddenField
            Dim ctrl As New HiddenField()
            Me.uxselectedAccountID = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "uxselectedAccountID"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControlContent1(__ctrl As Control)
            Dim messageInfo As Label = Me.__BuildControluxMessageInfo()
            Dim remarks As TextBox
            Dim submitButton As Button, cancelButton As Button
            Dim selectedAccountId As HiddenField
            Dim chequeBookGrid As GridView
            Dim accountNumberForDisplay As Label
            Dim accountType As HiddenField
            Dim chequeBookCaption As Literal
            Dim noOfChequeBook As DropDownList
            Dim leavesCaption As Literal
            Dim noOfLeaves As DropDownList
            Dim quantityRow As HtmlTableRow
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(messageInfo)
            chequeBookGrid = Me.__BuildControluxChequeBookGrid()
            parser.AddParsedSubObject(chequeBookGrid)
            accountNumberForDisplay = Me.__BuildControluxAccountNumberForDisplay()
            parser.AddParsedSubObject(accountNumberForDisplay)
            accountType = Me.__BuildControluxhdAccountType()
            parser.AddParsedSubObject(accountType)
            chequeBookCaption = Me.__BuildControlLiteral1()
            parser.AddParsedSubObject(chequeBookCaption)
            noOfChequeBook = Me.__BuildControluxNoOfChequeBook()
            parser.AddParsedSubObject(noOfChequeBook)
            leavesCaption = Me.__BuildControlLiteral5()
            parser.AddParsedSubObject(leavesCaption)
            noOfLeaves = Me.__BuildControluxNoOfleaves()
            parser.AddParsedSubObject(noOfLeaves)
            quantityRow = Me.__BuildControl__control21()
            parser.AddParsedSubObject(quantityRow)
            remarks = Me.__BuildControluxRemarks()
            parser.AddParsedSubObject(remarks)
            submitButton = Me.__BuildControluxSubmit()
            parser.AddParsedSubObject(submitButton)
            cancelButton = Me.__BuildControluxCancel()
            parser.AddParsedSubObject(cancelButton)
            selectedAccountId = Me.__BuildControluxselectedAccountID()
            parser.AddParsedSubObject(selectedAccountId)
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__RenderContent1))
        End Sub

        Private Sub __RenderContent1(__w As HtmlTextWriter, parameterContainer As Control)
            __w.Write(vbCrLf & "    <script type=""text/javascript"">" & vbCrLf &
                      "        function RadioCheck(rb) {" & vbCrLf &
                      "            var gv = document.getElementById(""")
            __w.Write(Me.uxChequeBookGrid.ClientID)
            Me.WriteUTF8ResourceString(__w, 0, 369, True)
            __w.Write(Me.uxselectedAccountID.ClientID)
            __w.Write(""").innerText=i;" & vbCrLf &
                      "                        break;" & vbCrLf &
                      "                    }" & vbCrLf &
                      "                }" & vbCrLf &
                      "            }" & vbCrLf &
                      "        }" & vbCrLf &
                      "    </script>" & vbCrLf &
                      "    " & vbCrLf &
                      "    ")
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf & vbCrLf &
                      "    <fieldset>" & vbCrLf &
                      "        <legend>Cheque Book Details</legend>" & vbCrLf &
                      "        <h5 style=""font-weight: bold;"">Select the account for which you require a cheque book.</h5>" & vbCrLf &
                      "        ")
            parameterContainer.Controls(1).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 369, 753, True)
            parameterContainer.Controls(2).RenderControl(__w)
            __w.Write(vbCrLf & "                        ")
            parameterContainer.Controls(3).RenderControl(__w)
            __w.Write(vbCrLf & "                    </td>" & vbCrLf &
                      "                </tr>" & vbCrLf &
                      "                <tr class=""bg2"">" & vbCrLf &
                      "                    <td class=""bold"" style=""text-align: left; width: 200px"">" & vbCrLf &
                      "                        ")
            parameterContainer.Controls(4).RenderControl(__w)
            __w.Write(vbCrLf & "                        <span style=""color: #ff0000"">*</span>" & vbCrLf &
                      "                    </td>" & vbCrLf &
                      "                    <td style=""text-align: left; white-space:nowrap;"" >" & vbCrLf &
                      "                        ")
            parameterContainer.Controls(5).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 1122, 261, True)
            parameterContainer.Controls(6).RenderControl(__w)
            __w.Write(vbCrLf & "                         <span style=""color: #ff0000"">*</span>" & vbCrLf &
                      "                    </td>" & vbCrLf &
                      "                   <td style=""text-align: left; white-space:nowrap;"">" & vbCrLf &
                      "                        ")
            parameterContainer.Controls(7).RenderControl(__w)
            __w.Write(vbCrLf & "                        " & vbCrLf &
                      "                        " & vbCrLf &
                      "                    </td>" & vbCrLf &
                      "                </tr>" & vbCrLf & vbCrLf &
                      "                ")
            parameterContainer.Controls(8).RenderControl(__w)
            __w.Write(vbCrLf & "                <tr class=""bg2"">" & vbCrLf &
                      "                    <td class=""bold"">Remarks:<span style=""color: red"">*</span>" & vbCrLf &
                      "                    </td>" & vbCrLf &
                      "                    <td>" & vbCrLf &
                      "                         " & vbCrLf &
                      "                        ")
            parameterContainer.Controls(9).RenderControl(__w)
            __w.Write(vbCrLf & "                       " & vbCrLf &
                      "                    </td>" & vbCrLf &
                      "                </tr>" & vbCrLf & vbCrLf &
                      "                <tr>" & vbCrLf &
                      "                    <td></td>" & vbCrLf &
                      "                    <td style=""text-align: right;"">" & vbCrLf &
                      "                        ")
            parameterContainer.Controls(10).RenderControl(__w)
            __w.Write(vbCrLf & "                        ")
            parameterContainer.Controls(11).RenderControl(__w)
            __w.Write(vbCrLf & "                    </td>" & vbCrLf &
                      "                </tr>" & vbCrLf &
                      "            </table>" & vbCrLf &
                      "            ")
            parameterContainer.Controls(12).RenderControl(__w)
            __w.Write(vbCrLf & "        </div>" & vbCrLf &
                      "    </fieldset>" & vbCrLf & vbCrLf)
        End Sub

        <DebuggerNonUserCode>
        Private Sub __BuildControlTree(__ctrl As chequebookrequest_aspx)
            __ctrl.MasterPageFile = "~/HelpDesk.master"
            __ctrl.Title = "Cheque Book Request"
            __ctrl.Theme = "bank_theme1"
            Me.InitializeCulture()
            Me.AddContentTemplate("CPH_HelpDesk", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        <DebuggerNonUserCode>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(chequebookrequest_aspx.__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(chequebookrequest_aspx.__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 110623876
        End Function

        <DebuggerNonUserCode>
        Public Overrides Sub ProcessRequest(context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
