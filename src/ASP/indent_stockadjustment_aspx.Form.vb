Option Strict On
Option Explicit On

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class indent_stockadjustment_aspx
    Inherits Global.Indent_StockAdjustment

    Private Shared __stringResource As Object
    Private Shared __fileDependencies As Object

    ''' <summary>
    ''' Creates the hidden serial input and stores it in the hdnSerial member before configuring it,
    ''' so page code sees the same instance that is added to the tree. It also ties the input to
    ''' this page as its template control.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnSerial() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnSerial = ctrl
        ctrl.TemplateControl = Me
        ' Sets the raw type attribute through IAttributeAccessor rather than through a typed
        ' property, so the value is written verbatim in the rendered tag.
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnSerial"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds a plain HTML button that is rendered into the page but kept invisible by its inline
    ''' display:none style. No server-side click handler is attached in this function.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdn_delete() As HtmlInputButton
        Dim result As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        hdn_delete = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "hdn_delete"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Follows the same pattern as the other hidden inputs. Setting ID before or after the type
    ''' attribute makes no difference, since both are plain assignments on the new control.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlItc_New() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Itc_New = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Itc_New"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Like hdn_delete, this is a rendered but invisible HTML button with no handler wired here.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnItemCheck() As HtmlInputButton
        Dim result As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        hdnItemCheck = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "hdnItemCheck"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Item value and decimal-setting hidden inputs are all built the same way. Each stores the
    ''' instance in its page member and returns it so __BuildControl__control9 can place it in the
    ''' panel content.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnItemMedMrp() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnItemMedMrp = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnItemMedMrp"
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnItemPurrate() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnItemPurrate = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnItemPurrate"
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnInvDecimal() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnInvDecimal = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnInvDecimal"
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnHonDecimal() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnHonDecimal = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnHonDecimal"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds a server Button where order matters: ApplyStyleSheetSkin runs first, so the Text and
    ''' attributes set afterwards take precedence over any skin values.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtndelete() As Button
        Dim result As Button
        Dim ctrl As Button = New Button()
        btndelete = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btndelete"
        ' The caption is empty, so together with display:none the button has no visible presence.
        ctrl.Text = ""
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        ' The attribute name is Style with a capital S. It is passed through as a raw attribute
        ' rather than through the Style collection.
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "height: 30px; width: 100px; display: none")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Template method for UpdatePanel1's content. It alternates LiteralControl markup with built
    ''' controls, and AddParsedSubObject appends in call order, so this sequence is exactly the
    ''' order in which HTML and controls render. Moving a build call across a literal moves that
    ''' control into a different table cell or div.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control9(ByVal __ctrl As Control)
        Dim titleDisplayCtl As HtmlGenericControl
        Dim priorityCtl, reqToCtl, reqFromCtl, pharCodeCtl, storeCodeCtl, actionStateCtl, deleteReasonCtl, focusControlCtl As HtmlInputHidden
        Dim dateDivCtl, outletDivCtl As HtmlGenericControl
        Dim rateRightsCtl As HtmlInputHidden
        Dim hospDivCtl, userDivCtl, span1Ctl As HtmlGenericControl
        Dim fromDateCtl As HtmlInputText
        Dim span2Ctl As HtmlGenericControl
        Dim toDateCtl As HtmlInputText
        Dim span3Ctl As HtmlGenericControl
        Dim aliasCtl As HtmlInputText
        Dim span4Ctl As HtmlGenericControl
        Dim itemCtl As HtmlInputText
        Dim pageStateCtl As HtmlInputHidden
        Dim pendingSearchCtl As Button
        Dim requestTableCtl, reqHistoryCtl As Repeater
        Dim addNewBatchCtl, displayDivCtl As HtmlGenericControl
        Dim viewListCtl, printCtl As HtmlInputButton
        Dim tempSaveCtl, saveCtl As Button
        Dim backCtl As HtmlInputButton
        Dim edtDbSerialNoCtl As HtmlInputHidden
        Dim cancelCtl As HtmlInputButton
        Dim msgCtl As Button
        Dim itCodeCtl, serialCtl As HtmlInputHidden
        Dim deleteHiddenCtl As HtmlInputButton
        Dim itcNewCtl As HtmlInputHidden
        Dim itemCheckCtl As HtmlInputButton
        Dim itemMedMrpCtl, itemPurrateCtl, invDecimalCtl, requestFromCtl, honDecimalCtl As HtmlInputHidden
        Dim deleteCtl As Button
        Dim outletCodeCtl, reqDocIdCtl, reqTypeCtl, reqByCtl As HtmlInputHidden
        ' Children are added through IParserAccessor on the container passed in when the template
        ' is instantiated, not on the page itself.
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        titleDisplayCtl = __BuildControltitledisplay()
        parser.AddParsedSubObject(titleDisplayCtl)
        ' Opens SummaryDiv, which the final literal of this method closes, so every control added
        ' in between renders inside it.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div id=""SummaryDiv"" class=""LGBorder"" style=""width: 100%; box-sizing: border-box; padding: 3px; overflow: auto; height: auto; margin-top: 35px;"">" & vbCrLf & "                    "))
        rateRightsCtl = __BuildControlRateRights()
        parser.AddParsedSubObject(rateRightsCtl)
        ' Opens the hidden div_PageStateValues container that holds the hidden inputs added next.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div id=""div_PageStateValues"" style=""display: none;"">" & vbCrLf & "                        "))
        pageStateCtl = __BuildControlhdnPageState()
        parser.AddParsedSubObject(pageStateCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        edtDbSerialNoCtl = __BuildControlhdnEdtDbSerialNo()
        parser.AddParsedSubObject(edtDbSerialNoCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        requestFromCtl = __BuildControlhdnRequsetFrom()
        parser.AddParsedSubObject(requestFromCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        outletCodeCtl = __BuildControlhdnOutletCode()
        parser.AddParsedSubObject(outletCodeCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        reqDocIdCtl = __BuildControlhdnReqDocId()
        parser.AddParsedSubObject(reqDocIdCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        reqTypeCtl = __BuildControlhdnReqType()
        parser.AddParsedSubObject(reqTypeCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        reqByCtl = __BuildControlhdnReqtBy()
        parser.AddParsedSubObject(reqByCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        priorityCtl = __BuildControlhdnPriority()
        parser.AddParsedSubObject(priorityCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        reqToCtl = __BuildControlhdnReqTo()
        parser.AddParsedSubObject(reqToCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        reqFromCtl = __BuildControlhdnReqFrom()
        parser.AddParsedSubObject(reqFromCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        pharCodeCtl = __BuildControlhdnPharCode()
        parser.AddParsedSubObject(pharCodeCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        storeCodeCtl = __BuildControlhdnStoreCode()
        parser.AddParsedSubObject(storeCodeCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        actionStateCtl = __BuildControlhdnActionState()
        parser.AddParsedSubObject(actionStateCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        deleteReasonCtl = __BuildControlhdnDeleteReason()
        parser.AddParsedSubObject(deleteReasonCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                          "))
        focusControlCtl = __BuildControlhdnFocusControl()
        parser.AddParsedSubObject(focusControlCtl)
        ' The markup between the state inputs and the date div comes from a slice of the shared
        ' string resource rather than an inline string.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9176, 518, True))
        dateDivCtl = __BuildControldiv_date()
        parser.AddParsedSubObject(dateDivCtl)
        ' Each of these literals closes the previous cell and opens a labelled cell. As a result,
        ' div_outlet, div_hosp and div_user each land in the cell right after their label.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""text-align: center;"">Outlet</td>" & vbCrLf & "                                <td style=""text-align: left;"">" & vbCrLf & "                                    "))
        outletDivCtl = __BuildControldiv_outlet()
        parser.AddParsedSubObject(outletDivCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""text-align: center;"">Hospital</td>" & vbCrLf & "                                <td style=""text-align: left;"">" & vbCrLf & "                                    "))
        hospDivCtl = __BuildControldiv_hosp()
        parser.AddParsedSubObject(hospDivCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""text-align: center;"">User</td>" & vbCrLf & "                                <td style=""text-align: left;"">" & vbCrLf & "                                    "))
        userDivCtl = __BuildControldiv_user()
        parser.AddParsedSubObject(userDivCtl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9694, 541, True))
        span1Ctl = __BuildControlSpan1()
        parser.AddParsedSubObject(span1Ctl)
        ' The search filters follow the same pattern: a span label in a right-aligned cell, then
        ' its text input in a left-aligned cell.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td align=""left"">" & vbCrLf & "                                    "))
        fromDateCtl = __BuildControltxtFDate()
        parser.AddParsedSubObject(fromDateCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td align=""right"">" & vbCrLf & "                                    "))
        span2Ctl = __BuildControlSpan2()
        parser.AddParsedSubObject(span2Ctl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td align=""left"">" & vbCrLf & "                                    "))
        toDateCtl = __BuildControltxtTDate()
        parser.AddParsedSubObject(toDateCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td align=""right"">" & vbCrLf & "                                    "))
        span3Ctl = __BuildControlSpan3()
        parser.AddParsedSubObject(span3Ctl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td align=""left"">" & vbCrLf & "                                    "))
        aliasCtl = __BuildControltxtAlias()
        parser.AddParsedSubObject(aliasCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td align=""right"">" & vbCrLf & "                                    "))
        span4Ctl = __BuildControlSpan4()
        parser.AddParsedSubObject(span4Ctl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td align=""left"">" & vbCrLf & "                                    "))
        itemCtl = __BuildControltxtItem()
        parser.AddParsedSubObject(itemCtl)
        ' PendingSearch sits alone in the last cell of the filter row.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    " & vbCrLf & "                                    "))
        pendingSearchCtl = __BuildControlPendingSearch()
        parser.AddParsedSubObject(pendingSearchCtl)
        ' More resource markup separates the filter row from the request table repeater.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10235, 501, True))
        requestTableCtl = __BuildControlRptrStoreRequestTable()
        parser.AddParsedSubObject(requestTableCtl)
        ' The request table repeater is followed by a separate div_PreviousReqListing, hidden by
        ' inline style, that holds the history repeater.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                            <div id=""div_PreviousReqListing"" style=""display: none;overflow: auto;"">" & vbCrLf & "                                "))
        reqHistoryCtl = __BuildControlRptrStoreReqHistory()
        parser.AddParsedSubObject(reqHistoryCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                            " & vbCrLf & "                            " & vbCrLf & vbCrLf & "                            "))
        addNewBatchCtl = __BuildControlDivAddNewBatch()
        parser.AddParsedSubObject(addNewBatchCtl)
        ' Closes the summary sections and opens divDisplayHead, which starts hidden by inline
        ' style and contains divDisplay.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                    </div>" & vbCrLf & "                    <div id=""divDisplayHead"" style=""display: none; width: 100%; box-sizing: border-box"">" & vbCrLf & "                        "))
        displayDivCtl = __BuildControldivDisplay()
        parser.AddParsedSubObject(displayDivCtl)
        ' Resource markup sits between divDisplay and the row of action buttons.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10736, 305, True))
        viewListCtl = __BuildControlviewList()
        parser.AddParsedSubObject(viewListCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        printCtl = __BuildControlbtnPrint()
        parser.AddParsedSubObject(printCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        tempSaveCtl = __BuildControlbtnTempSave()
        parser.AddParsedSubObject(tempSaveCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        saveCtl = __BuildControlSaveButton()
        parser.AddParsedSubObject(saveCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        backCtl = __BuildControlBackButton()
        parser.AddParsedSubObject(backCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        cancelCtl = __BuildControlBtnCancel()
        parser.AddParsedSubObject(cancelCtl)
        ' CloseButton is literal markup, not a server control, so server code has no member for
        ' it.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <input name=""CloseButton"" accesskey=""O"" type=""button"" title=""Click to close"" class=""NewButton"" id=""CloseButton"" value="" Close [Alt+O]""" & vbCrLf & "                        style=""height: 30px; width: 100px;"" />" & vbCrLf & "                    "))
        ' The MsgButton instance is needed later by __Render__control1, which writes its ClientID
        ' into the page markup.
        msgCtl = __BuildControlMsgButton()
        parser.AddParsedSubObject(msgCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        ' The trailing hidden fields and hidden buttons come after the visible buttons. None of
        ' them is displayed, so their position here does not change the visible layout.
        itCodeCtl = __BuildControlhdnItCode()
        parser.AddParsedSubObject(itCodeCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        serialCtl = __BuildControlhdnSerial()
        parser.AddParsedSubObject(serialCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        deleteHiddenCtl = __BuildControlhdn_delete()
        parser.AddParsedSubObject(deleteHiddenCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        itcNewCtl = __BuildControlItc_New()
        parser.AddParsedSubObject(itcNewCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        itemCheckCtl = __BuildControlhdnItemCheck()
        parser.AddParsedSubObject(itemCheckCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        itemMedMrpCtl = __BuildControlhdnItemMedMrp()
        parser.AddParsedSubObject(itemMedMrpCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        itemPurrateCtl = __BuildControlhdnItemPurrate()
        parser.AddParsedSubObject(itemPurrateCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        invDecimalCtl = __BuildControlhdnInvDecimal()
        parser.AddParsedSubObject(invDecimalCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        honDecimalCtl = __BuildControlhdnHonDecimal()
        parser.AddParsedSubObject(honDecimalCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        deleteCtl = __BuildControlbtndelete()
        parser.AddParsedSubObject(deleteCtl)
        ' Closes the SummaryDiv opened at the start of the template.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "            "))
    End Sub

    ''' <summary>
    ''' Wraps __BuildControl__control9 in a CompiledTemplateBuilder, so the content controls are
    ''' created when the panel instantiates its template, not while this function runs. Until then,
    ''' this code does not set the members those build functions assign.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel1() As UpdatePanel
        Dim result As UpdatePanel
        Dim ctrl As UpdatePanel = New UpdatePanel()
        UpdatePanel1 = ctrl
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control9))
        ctrl.ID = "UpdatePanel1"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the server form and adds its ScriptManager before the UpdateProgress and UpdatePanel.
    ''' The partial-page controls look up the page's ScriptManager, so it must come first in the
    ''' tree.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlStoreRequisition() As HtmlForm
        Dim result As HtmlForm
        Dim ctrl As HtmlForm = New HtmlForm()
        StoreRequisition = ctrl
        ctrl.ID = "StoreRequisition"
        Dim scriptManagerCtl As ScriptManager
        Dim progressCtl As UpdateProgress
        Dim panelCtl As UpdatePanel
        Dim parser As IParserAccessor = ctrl
        ' The leading form markup comes from the shared string resource.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11041, 378, True))
        scriptManagerCtl = __BuildControlScriptManager1()
        parser.AddParsedSubObject(scriptManagerCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        progressCtl = __BuildControlupdateProgress1()
        parser.AddParsedSubObject(progressCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        panelCtl = __BuildControlUpdatePanel1()
        parser.AddParsedSubObject(panelCtl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the page's top-level tree with exactly two children: head at index 0 and form at
    ''' index 1. __Render__control1 renders them by those indexes, so adding or reordering top-level
    ''' children here would change what it renders.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As indent_stockadjustment_aspx)
        ' Culture is initialized before any control is built, so everything built afterwards runs
        ' under the request's culture.
        Me.InitializeCulture()
        Dim headCtl As HtmlHead = __BuildControlHead1()
        Dim formCtl As HtmlForm
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(headCtl)
        formCtl = __BuildControlStoreRequisition()
        parser.AddParsedSubObject(formCtl)
        ' Replaces default child rendering with __Render__control1, which writes the surrounding
        ' document markup itself.
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control1))
    End Sub

    ''' <summary>
    ''' Writes the document type and html element, then renders the head. Next come a resource
    ''' slice, the client id of MsgButton and another resource slice, then the form. Finally it
    ''' closes body and html.
    ''' </summary>
    Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        __w.Write(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf)
        ' Index 0 is the head added first in __BuildControlTree.
        parameterContainer.Controls(0).RenderControl(__w)
        Me.WriteUTF8ResourceString(__w, 11419, 53335, True)
        ' The button's rendered client id is spliced between the two resource slices, so markup
        ' there can refer to the button by the id it actually gets.
        __w.Write(MsgButton.ClientID)
        Me.WriteUTF8ResourceString(__w, 64754, 9863, True)
        ' Index 1 is the form added second in __BuildControlTree.
        parameterContainer.Controls(1).RenderControl(__w)
        __w.Write(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
    End Sub

    ''' <summary>
    ''' Order matters here. The string resource pointer is set before the control tree is built,
    ''' because resource-based literals read from it. The tree is built before file dependencies and
    ''' request validation are registered.
    ''' </summary>
    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        AddWrappedFileDependencies(__fileDependencies)
        ' Turns on ASP.NET request validation, so later reads of form, query string or cookie
        ' values are checked for potentially dangerous content.
        Request.ValidateInput()
    End Sub

    ''' <summary>
    ''' Returns a fixed constant, so every instance of this page type reports the same hash.
    ''' </summary>
    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Dim hashCode As Integer = -1739784683
        Return hashCode
    End Function

    ''' <summary>
    ''' Adds nothing to base request processing and only forwards the context.
    ''' </summary>
    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
