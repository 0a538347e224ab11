Imports System.Web.UI
Imports System.Web.UI.HtmlControls

Namespace ASP
Public Class ip_ippatientdetail_aspx
    Inherits Global.IP_IPPatientDetail
    Implements System.Web.SessionState.IRequiresSessionState

    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object
    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/IP/IPPatientDetail.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            Dim dependencies(1) As String
            dependencies(0) = "~/IP/IPPatientDetail.aspx"
            dependencies(1) = "~/IP/IPPatientDetail.aspx.vb"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
    End Sub

    Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
        Get
            Return False
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlScriptManager1() As ScriptManager
        Dim ctrl As New ScriptManager()
        ScriptManager1 = ctrl
        ctrl.ID = "ScriptManager1"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlmenuContainer() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("section")
        menuContainer = ctrl
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "ac-container")
        ctrl.ID = "menuContainer"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbCrLf & vbTab & "            "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblVisitDate() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lblVisitDate = ctrl
        ctrl.ID = "lblVisitDate"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDivRightCloseButton() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        DivRightCloseButton = ctrl
        ctrl.ID = "DivRightCloseButton"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "Right:0px;width: 15px; height: 22px; border-bottom-color: White;" & vbCrLf & "            border-bottom-width: 1px; background-color: rgb(211, 71, 27);")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <img src=""../Img/whiteclose.png"" id=""btnDialogClose"" style=""margin-left: -3px;"" title=""Close"" />"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivRightPanel() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        divRightPanel = ctrl
        ctrl.ID = "divRightPanel"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 287, True))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divLoadStatus"" style=""top: 40px"">" & vbCrLf & "                    Working...Please Wait...</div>" & vbCrLf & "            "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlupdateProgress1() As UpdateProgress
        Dim ctrl As New UpdateProgress()
        updateProgress1 = ctrl
        ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control2))
        ctrl.ID = "updateProgress1"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimgPhoto() As HtmlImage
        Dim ctrl As New HtmlImage()
        imgPhoto = ctrl
        ctrl.TemplateControl = Me
        ctrl.Src = "../Img/nophoto.png"
        ctrl.ID = "imgPhoto"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "LGShadow LGBorder")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "padding: 4px; border-color: rgb(168, 168, 168); width: 43%;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblPatientId() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        lblPatientId = ctrl
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "BlueRTCurveBox")
        ctrl.ID = "lblPatientId"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top:8px;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblPatientName() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        lblPatientName = ctrl
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "RedRBCurveBox")
        ctrl.ID = "lblPatientName"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "padding-top:3px;padding-bottom:3px;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblInsurSchemeName() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lblInsurSchemeName = ctrl
        ctrl.ID = "lblInsurSchemeName"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimgInsStat() As HtmlImage
        Dim ctrl As New HtmlImage()
        imgInsStat = ctrl
        ctrl.Src = "../Img/umbrella.png"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("title", "Insured")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "position: relative; margin-top: 3px; float: right;")
        ctrl.ID = "imgInsStat"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimgSchStat() As HtmlImage
        Dim ctrl As New HtmlImage()
        imgSchStat = ctrl
        ctrl.Src = "../Img/Scheme.png"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("title", "Scheme")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "position: relative; margin-top: 3px; float: right;")
        ctrl.ID = "imgSchStat"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblInsuranceSchemeStat() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        lblInsuranceSchemeStat = ctrl
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "RedRBCurveBox")
        ctrl.ID = "lblInsuranceSchemeStat"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "background-color: rgb(21, 129, 58);")
        Dim schemeName As HtmlGenericControl
        Dim insuredImage As HtmlImage
        Dim schemeImage As HtmlImage
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        schemeName = __BuildControllblInsurSchemeName()
        parser.AddParsedSubObject(schemeName)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        insuredImage = __BuildControlimgInsStat()
        parser.AddParsedSubObject(insuredImage)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        schemeImage = __BuildControlimgSchStat()
        parser.AddParsedSubObject(schemeImage)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblPatientAge() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        lblPatientAge = ctrl
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "PSub")
        ctrl.ID = "lblPatientAge"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right; font-weight: bold;" & vbCrLf & "                        font-size: 14px; color: black; line-height: 21px; border-bottom: 1px solid gray;" & vbCrLf & "                        margin-bottom: 5px;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLblDocName() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        LblDocName = ctrl
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "PSub")
        ctrl.ID = "LblDocName"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblPatientDob() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        lblPatientDob = ctrl
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "PSub")
        ctrl.ID = "lblPatientDob"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblPatientContact() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        lblPatientContact = ctrl
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "PSub")
        ctrl.ID = "lblPatientContact"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblpatientInsurance() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        lblpatientInsurance = ctrl
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "PSub")
        ctrl.ID = "lblpatientInsurance"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblPatientAddress() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        lblPatientAddress = ctrl
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "PSub")
        ctrl.ID = "lblPatientAddress"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblPatientOccupation() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        lblPatientOccupation = ctrl
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "PSub")
        ctrl.ID = "lblPatientOccupation"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "background-color: rgba(57, 153, 19, 0.16);" & vbCrLf & "                        color: rgb(27, 25, 27); font-weight: bold; padding: 5px;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtRemarks() As HtmlTextArea
        Dim ctrl As New HtmlTextArea()
        txtRemarks = ctrl
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Enter Remarks")
        ctrl.ID = "txtRemarks"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("maxlength", "2000")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "max-height: 300px;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnSaveRemarks() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        btnSaveRemarks = ctrl
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnSaveRemarks"
        ctrl.Value = "Save"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;margin-top:3px;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDivRemarks() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        DivRemarks = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "DivRemarks"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%")
        Dim remarksBox As HtmlTextArea
        Dim saveButton As HtmlInputButton
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <img src=""../img/DocComments.png"" style=""position: fixed; margin-top: 15px; margin-left: 3px;"" />" & vbCrLf & "                        "))
        remarksBox = __BuildControltxtRemarks()
        parser.AddParsedSubObject(remarksBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        saveButton = __BuildControlbtnSaveRemarks()
        parser.AddParsedSubObject(saveButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnRefreshAllergy() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        btnRefreshAllergy = ctrl
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnRefreshAllergy"
        ctrl.Value = "refresh"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "display: none")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnRefreshPatientInfo() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        btnRefreshPatientInfo = ctrl
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnRefreshPatientInfo"
        ctrl.Value = "refresh"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "display: none")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlBtnPatRecord() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        BtnPatRecord = ctrl
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        ctrl.ID = "BtnPatRecord"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("title", "View medical record")
        ctrl.Value = "Medical Record"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "padding: 6px;font-weight:normal;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDivAlergy() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        DivAlergy = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "DivAlergy"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "Alergy LGShadow LGBorder")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top:4px;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control3(ByVal __ctrl As Control)
        Dim photo As HtmlImage
        Dim address As HtmlGenericControl
        Dim occupation As HtmlGenericControl
        Dim remarks As HtmlGenericControl
        Dim refreshAllergy As HtmlInputButton
        Dim refreshPatientInfo As HtmlInputButton
        Dim patientRecord As HtmlInputButton
        Dim allergy As HtmlGenericControl
        Dim patientId As HtmlGenericControl
        Dim patientName As HtmlGenericControl
        Dim insuranceSchemeStat As HtmlGenericControl
        Dim patientAge As HtmlGenericControl
        Dim docName As HtmlGenericControl
        Dim patientDob As HtmlGenericControl
        Dim patientContact As HtmlGenericControl
        Dim patientInsurance As HtmlGenericControl
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        photo = __BuildControlimgPhoto()
        parser.AddParsedSubObject(photo)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(287, 575, True))
        patientId = __BuildControllblPatientId()
        parser.AddParsedSubObject(patientId)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <!-- Name <br>-->" & vbCrLf & "                    "))
        patientName = __BuildControllblPatientName()
        parser.AddParsedSubObject(patientName)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                   " & vbCrLf & "                       "))
        insuranceSchemeStat = __BuildControllblInsuranceSchemeStat()
        parser.AddParsedSubObject(insuranceSchemeStat)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                         " & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "                    <!--Gender/ Age <br>-->" & vbCrLf & "                    "))
        patientAge = __BuildControllblPatientAge()
        parser.AddParsedSubObject(patientAge)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                    <!--DOB<br>-->" & vbCrLf & "                     "))
        docName = __BuildControlLblDocName()
        parser.AddParsedSubObject(docName)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "                    "))
        patientDob = __BuildControllblPatientDob()
        parser.AddParsedSubObject(patientDob)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        patientContact = __BuildControllblPatientContact()
        parser.AddParsedSubObject(patientContact)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        patientInsurance = __BuildControllblpatientInsurance()
        parser.AddParsedSubObject(patientInsurance)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div class=""PSub"" id=""lblpatientInsuranceInfo"">" & vbCrLf & "                    </div>" & vbCrLf & "                    "))
        address = __BuildControllblPatientAddress()
        parser.AddParsedSubObject(address)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        occupation = __BuildControllblPatientOccupation()
        parser.AddParsedSubObject(occupation)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        remarks = __BuildControlDivRemarks()
        parser.AddParsedSubObject(remarks)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        refreshAllergy = __BuildControlbtnRefreshAllergy()
        parser.AddParsedSubObject(refreshAllergy)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        refreshPatientInfo = __BuildControlbtnRefreshPatientInfo()
        parser.AddParsedSubObject(refreshPatientInfo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div style=""margin-top:8px;"">" & vbCrLf & "                        "))
        patientRecord = __BuildControlBtnPatRecord()
        parser.AddParsedSubObject(patientRecord)
        parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "                    "))
        allergy = __BuildControlDivAlergy()
        parser.AddParsedSubObject(allergy)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdPanelAllergy() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        UpdPanelAllergy = ctrl
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control3))
        ctrl.ID = "UpdPanelAllergy"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblid() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lblid = ctrl
        ctrl.ID = "lblid"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "BlueRoundBox")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblname() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lblname = ctrl
        ctrl.ID = "lblname"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "RedRoundBox")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllbldob() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lbldob = ctrl
        ctrl.ID = "lbldob"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblAge() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lblAge = ctrl
        ctrl.ID = "lblAge"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlOpConsult() As HtmlForm
        Dim ctrl As New HtmlForm()
        OpConsult = ctrl
        ctrl.ID = "OpConsult"
        Dim scriptManager As ScriptManager
        Dim dob As HtmlGenericControl
        Dim age As HtmlGenericControl
        Dim menu As HtmlGenericControl
        Dim visitDate As HtmlGenericControl
        Dim closeButton As HtmlGenericControl
        Dim rightPanel As HtmlGenericControl
        Dim progress As UpdateProgress
        Dim allergyPanel As UpdatePanel
        Dim id As HtmlGenericControl
        Dim name As HtmlGenericControl
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        scriptManager = __BuildControlScriptManager1()
        parser.AddParsedSubObject(scriptManager)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(862, 393, True))
        menu = __BuildControlmenuContainer()
        parser.AddParsedSubObject(menu)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1255, 727, True))
        visitDate = __BuildControllblVisitDate()
        parser.AddParsedSubObject(visitDate)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </div>" & vbCrLf & "            "))
        closeButton = __BuildControlDivRightCloseButton()
        parser.AddParsedSubObject(closeButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""divDictionary"" style="""" class=""LGShadow LGBorder"">" & vbCrLf & "        </div>" & vbCrLf & "        "))
        rightPanel = __BuildControldivRightPanel()
        parser.AddParsedSubObject(rightPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        progress = __BuildControlupdateProgress1()
        parser.AddParsedSubObject(progress)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""DivPatientInfo"" style=""margin-top: 32px;"">" & vbCrLf & "            "))
        allergyPanel = __BuildControlUpdPanelAllergy()
        parser.AddParsedSubObject(allergyPanel)
        parser.AddParsedSubObject(New LiteralControl("                  " & vbCrLf & "        </div>   " & vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf & "    <div id=""divPantientInfoTop"" style=""position: absolute; top: 6px; right: 312px; z-index: 30;" & vbCrLf & "        font-size: 14px; display: block;"">" & vbCrLf & "        "))
        id = __BuildControllblid()
        parser.AddParsedSubObject(id)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        &nbsp;" & vbCrLf & "        "))
        name = __BuildControllblname()
        parser.AddParsedSubObject(name)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        &nbsp;" & vbCrLf & "        "))
        dob = __BuildControllbldob()
        parser.AddParsedSubObject(dob)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        &nbsp;" & vbCrLf & "        "))
        age = __BuildControllblAge()
        parser.AddParsedSubObject(age)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "  " & vbCrLf & "    " & vbCrLf & "    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As ip_ippatientdetail_aspx)
        InitializeCulture()
        Dim form As HtmlForm = __BuildControlOpConsult()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(form)
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control1))
    End Sub

    Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        Me.WriteUTF8ResourceString(__w, 1982, 1178, False)
        __w.Write(Session("OutletCode"))
        Me.WriteUTF8ResourceString(__w, 3160, 2650, True)
        __w.Write(Session("OutletCode"))
        Me.WriteUTF8ResourceString(__w, 5810, 6199, True)
        __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("pt_no")))
        Me.WriteUTF8ResourceString(__w, 12009, 1441, True)
        __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("docode")))
        Me.WriteUTF8ResourceString(__w, 13450, 10845, True)
        parameterContainer.Controls(0).RenderControl(__w)
        __w.Write(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf & vbCrLf)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -373574412
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub

End Class
End Namespace
