' Opens the application's child windows and runs bulk copy and repair jobs on law tables, all
' through one instance built around the main form. Most windows come from lazy factory functions.
' Each factory caches one form in a field, builds a new one once the old one is closed and
' disposed, and parents it through v_parentForm; a few show methods build a fresh form on each
' call instead. The show methods mostly call Show, then Application.DoEvents so the window paints,
' then the form's own init or load method, and set the caption last. The maintenance jobs read
' rows through the Nahad helpers and write them through the Cust or non-SQLite helpers. They
' report progress by rewriting the parent form's caption from a saved base text, which they
' restore at the end.
Imports SyveLia
Imports System.Data.SQLite

''' <summary>
''' Built once around the main form (see New). Most long jobs below use that form's caption as their
''' only progress display, so they need v_parentForm to return a real form while they run.
''' </summary>
Public Class clsManager
    ''' <summary>
    ''' Backing store for v_parentForm. Every factory reads it only through the property, so the
    ''' tab-control rule in the getter applies to all of them.
    ''' </summary>
    Private vp_parentForm As Object

    ''' <summary>
    ''' Returns the stored parent only while the global tab control is missing or hidden. When
    ''' g_tabCTL is visible it returns Nothing, so each factory sets MdiParent to Nothing and the
    ''' new form opens as a top-level window, ready for add2Tab to move it into a tab. The jobs that
    ''' late-bind v_parentForm.text need the tab control hidden, because they call .text on the
    ''' result.
    ''' </summary>
    Public Property v_parentForm As Object
        Get
            ' A missing tab control is reported with a message box and a beep on every read of the
            ' property, yet the stored form is still returned below, so the caller carries on.
            If g_tabCTL Is Nothing Then
                MsgBox("tabCTL is Nothing!!!!!!!!!!!")
                Beep()
            End If
            ' AndAlso keeps Visible from being read when g_tabCTL is Nothing.
            If Not g_tabCTL Is Nothing AndAlso g_tabCTL.Visible Then
                Return Nothing
            Else

                Return vp_parentForm
            End If
        End Get
        Set(ByVal value As Object)
            vp_parentForm = value
        End Set
    End Property

#Region "Search Brisabex"
    ''' <summary>
    ''' Each field in this group caches one window for its factory function. A closed non-modal form
    ''' is disposed, so the factories test IsDisposed as well as Nothing; the next request then
    ''' builds a replacement instead of showing a dead form.
    ''' </summary>
    Private v_fSearchBrisabex As frmSearchBrisabex
    Private v_fSearchShoora As frmSearchBrisabex
    Private v_fLawNoteList As frmLawNoteList
    Private v_fWordProc As frmTopicProcessing
    Private v_fFavRepl As frmPlanReplication
    Private v_fPlanrpt As frmPlanApprovalsRpt
    Private v_fPlanMgr As frmPlanManager
    Private v_fPlanTotalrpt As frmPlanReport
    Private v_fTngList As frmTanghihList
    Private v_fSecWithPlnList As frmSectionWithPlnList
    Private v_fRailwayImp As frmRailWayImport
    Private v_fRailwayWebsite As frmConvertBedasht
    Private v_fImportW As frmImportFromWord
    Private v_fApprovedRef As frmNORVEVIAApproved
    Public v_fNORVEVIAApprovedMNG As frmNORVEVIAApprovedManagement
    Private v_fWordMean As frmWordMean
    Private v_fTerminology As frmNORVEVIATerminology
    Private v_flawIndex As frmKeywordWordProcessing
    Private WithEvents v_fWordBkProcess As frmNORVEVIAWordProcessor
    ''' <summary>
    ''' Lazy factory used by showWordBookProcessing. It returns the cached form, or builds a
    ''' maximized one parented to v_parentForm when the field is empty or the last window was
    ''' closed. Each reference to fWordBkProcess inside a show method runs this check again, so all
    ''' references in one method reach the same instance.
    ''' </summary>
    Private Function fWordBkProcess() As frmNORVEVIAWordProcessor
        If v_fWordBkProcess Is Nothing OrElse v_fWordBkProcess.IsDisposed Then
            v_fWordBkProcess = New frmNORVEVIAWordProcessor
            v_fWordBkProcess.MdiParent = v_parentForm
            v_fWordBkProcess.WindowState = FormWindowState.Maximized
        End If
        Return v_fWordBkProcess
    End Function
    ''' <summary>
    ''' Show comes before init, and a_frmCap is applied last, so it replaces any caption the form or
    ''' init may have set.
    ''' </summary>
    Public Sub showWordBookProcessing(a_frmCap As String)
        fWordBkProcess.Show()
        fWordBkProcess.init()
        fWordBkProcess.Text = a_frmCap


    End Sub
    Private WithEvents v_fNORVEVIAGroup As frmNORVEVIAGroupList
    ''' <summary>
    ''' Same cache-or-rebuild rule as fWordBkProcess, for the group list window.
    ''' </summary>
    Private Function fNORVEVIAGroup() As frmNORVEVIAGroupList
        If v_fNORVEVIAGroup Is Nothing OrElse v_fNORVEVIAGroup.IsDisposed Then
            v_fNORVEVIAGroup = New frmNORVEVIAGroupList
            v_fNORVEVIAGroup.MdiParent = v_parentForm
            v_fNORVEVIAGroup.WindowState = FormWindowState.Maximized
        End If
        Return v_fNORVEVIAGroup
    End Function
    ''' <summary>
    ''' Only brings up the cached window; no init or load call is made from here.
    ''' </summary>
    Public Sub showGroupManagement()
        fNORVEVIAGroup.Show()

    End Sub
    Public Function fNORVEVIAApprovedMNG() As frmNORVEVIAApprovedManagement
        If v_fNORVEVIAApprovedMNG Is Nothing OrElse v_fNORVEVIAApprovedMNG.IsDisposed Then
            v_fNORVEVIAApprovedMNG = New frmNORVEVIAApprovedManagement
            v_fNORVEVIAApprovedMNG.MdiParent = v_parentForm
            v_fNORVEVIAApprovedMNG.WindowState = FormWindowState.Maximized
        End If
        Return v_fNORVEVIAApprovedMNG
    End Function
    Private WithEvents v_fNORVEVIAUser As frmNORVEVIAUserList
    ''' <summary>
    ''' Same cache-or-rebuild rule, for the user list window.
    ''' </summary>
    Private Function fNORVEVIAUser() As frmNORVEVIAUserList
        If v_fNORVEVIAUser Is Nothing OrElse v_fNORVEVIAUser.IsDisposed Then
            v_fNORVEVIAUser = New frmNORVEVIAUserList
            v_fNORVEVIAUser.MdiParent = v_parentForm
            v_fNORVEVIAUser.WindowState = FormWindowState.Maximized
        End If
        Return v_fNORVEVIAUser
    End Function
    ''' <summary>
    ''' Shows the cached user list; a second call brings back the same instance while it is still
    ''' open.
    ''' </summary>
    Public Sub showUserManagement()
        fNORVEVIAUser.Show()

    End Sub
    Private WithEvents v_fChangePass As frmChangePass
    ''' <summary>
    ''' Same cache-or-rebuild rule; note that the password window also opens maximized.
    ''' </summary>
    Private Function fChangePass() As frmChangePass
        If v_fChangePass Is Nothing OrElse v_fChangePass.IsDisposed Then
            v_fChangePass = New frmChangePass
            v_fChangePass.MdiParent = v_parentForm
            v_fChangePass.WindowState = FormWindowState.Maximized
        End If
        Return v_fChangePass
    End Function
    ''' <summary>
    ''' Shows the cached window with no further call, so its fields keep whatever they held from the
    ''' last time unless the form clears them itself.
    ''' </summary>
    Public Sub showChangePassword()
        fChangePass.Show()

    End Sub
    Private Function fWordMean() As frmWordMean
        If v_fWordMean Is Nothing OrElse v_fWordMean.IsDisposed Then
            v_fWordMean = New frmWordMean
            v_fWordMean.MdiParent = v_parentForm
            v_fWordMean.WindowState = FormWindowState.Maximized
        End If
        Return v_fWordMean
    End Function
    ''' <summary>
    ''' DoEvents between Show and init lets the new window paint and pending messages run before
    ''' init starts its work. The caption is applied after init.
    ''' </summary>
    Public Sub showWordMean(a_frmCap As String)
        fWordMean.Show()
        Application.DoEvents()
        fWordMean.init()
        fWordMean.Text = a_frmCap


    End Sub
    Private Function flawIndex() As frmKeywordWordProcessing
        If v_flawIndex Is Nothing OrElse v_flawIndex.IsDisposed Then
            v_flawIndex = New frmKeywordWordProcessing
            v_flawIndex.MdiParent = v_parentForm
            v_flawIndex.WindowState = FormWindowState.Maximized
        End If
        Return v_flawIndex
    End Function
    ''' <summary>
    ''' Same Show, DoEvents, init, caption order as showWordMean, for the keyword processing window.
    ''' </summary>
    Public Sub showLawIndexing(a_frmCap As String)
        flawIndex.Show()
        Application.DoEvents()
        flawIndex.init()
        flawIndex.Text = a_frmCap


    End Sub
    Private Function fTerminology() As frmNORVEVIATerminology
        If v_fTerminology Is Nothing OrElse v_fTerminology.IsDisposed Then
            v_fTerminology = New frmNORVEVIATerminology
            v_fTerminology.MdiParent = v_parentForm
            v_fTerminology.WindowState = FormWindowState.Maximized
        End If
        Return v_fTerminology
    End Function
    ''' <summary>
    ''' Same order again, for the terminology window; calling it while the window is open runs init
    ''' again on the same instance.
    ''' </summary>
    Public Sub showTerminology(a_frmCap As String)
        fTerminology.Show()
        Application.DoEvents()
        fTerminology.init()
        fTerminology.Text = a_frmCap


    End Sub
    Private WithEvents v_fNORVEVIAUserENT As frmNORVEVIAUserENT
    Private Function fNORVEVIAUserENT() As frmNORVEVIAUserENT
        If v_fNORVEVIAUserENT Is Nothing OrElse v_fNORVEVIAUserENT.IsDisposed Then
            v_fNORVEVIAUserENT = New frmNORVEVIAUserENT
            v_fNORVEVIAUserENT.MdiParent = v_parentForm
            v_fNORVEVIAUserENT.WindowState = FormWindowState.Maximized
        End If
        Return v_fNORVEVIAUserENT
    End Function
    ''' <summary>
    ''' Shows the cached user entry window without loading anything from here.
    ''' </summary>
    Public Sub showUserENT()
        fNORVEVIAUserENT.Show()

    End Sub
    Private WithEvents v_fNORVEVIAGroupENT As frmNORVEVIAGroupENT
    Private Function fNORVEVIAGroupENT() As frmNORVEVIAGroupENT
        If v_fNORVEVIAGroupENT Is Nothing OrElse v_fNORVEVIAGroupENT.IsDisposed Then
            v_fNORVEVIAGroupENT = New frmNORVEVIAGroupENT
            v_fNORVEVIAGroupENT.MdiParent = v_parentForm
            v_fNORVEVIAGroupENT.WindowState = FormWindowState.Maximized
        End If
        Return v_fNORVEVIAGroupENT
    End Function
    ''' <summary>
    ''' Shows the cached group entry window without loading anything from here.
    ''' </summary>
    Public Sub showGroupENT()
        fNORVEVIAGroupENT.Show()

    End Sub
    Private WithEvents v_fNORVEVIADashboard As frmNORVEVIADashboard
    Private Function fNORVEVIADashboard() As frmNORVEVIADashboard
        If v_fNORVEVIADashboard Is Nothing OrElse v_fNORVEVIADashboard.IsDisposed Then
            v_fNORVEVIADashboard = New frmNORVEVIADashboard
            v_fNORVEVIADashboard.MdiParent = v_parentForm
            v_fNORVEVIADashboard.WindowState = FormWindowState.Maximized
        End If
        Return v_fNORVEVIADashboard
    End Function
    ''' <summary>
    ''' Uses the single cached dashboard window and calls loadDashboards on it after it has painted,
    ''' so each use reloads that same form rather than opening another one.
    ''' </summary>
    Public Sub showNORVEVIADashboradTotal()
        fNORVEVIADashboard.Show()
        Application.DoEvents()
        fNORVEVIADashboard.loadDashboards()
    End Sub
    Private WithEvents v_fNORVEVIADashboardLst As frmNORVEVIADashboard
    Private Function fNORVEVIADashboardLst() As frmNORVEVIADashboard
        If v_fNORVEVIADashboardLst Is Nothing OrElse v_fNORVEVIADashboardLst.IsDisposed Then
            v_fNORVEVIADashboardLst = New frmNORVEVIADashboard
            v_fNORVEVIADashboardLst.MdiParent = v_parentForm
            v_fNORVEVIADashboardLst.WindowState = FormWindowState.Maximized
        End If
        Return v_fNORVEVIADashboardLst
    End Function

    ''' <summary>
    ''' Creates a new window on every call, so several dashboards can be open at once.
    ''' v_fNORVEVIADashboardLst is not used here.
    ''' </summary>
    Public Sub showNORVEVIADashboradLst(a_dashboradID As String, ByVal a_mnuText As String)
        ' A local form, not a field: nothing in this class keeps a reference once it is shown, so
        ' closing it affects no other dashboard window.
        Dim l_form As New frmNORVEVIADashboard
        l_form.Text = a_mnuText
        l_form.MdiParent = v_parentForm
        l_form.WindowState = FormWindowState.Maximized
        l_form.Show()
        ' The caption is written again after Show and once more after loadDashboard, so a_mnuText
        ' is what stays visible whatever those calls set. v_capForm receives the same text for the
        ' form's own use.
        l_form.Text = a_mnuText
        l_form.v_capForm = a_mnuText
        Application.DoEvents()
        l_form.loadDashboard(a_dashboradID)
        l_form.Text = a_mnuText
    End Sub

#Region "Grid"
    Private WithEvents v_fNORVEVIADashGrid As frmNORVEVIADashboardGridRpt

    ''' <summary>
    ''' Cached grid report window. showNORVEVIADashboradGrid below does not go through this factory.
    ''' </summary>
    Private Function fNORVEVIADashGridRpt() As frmNORVEVIADashboardGridRpt
        If v_fNORVEVIADashGrid Is Nothing OrElse v_fNORVEVIADashGrid.IsDisposed Then
            v_fNORVEVIADashGrid = New frmNORVEVIADashboardGridRpt
            v_fNORVEVIADashGrid.MdiParent = v_parentForm
            v_fNORVEVIADashGrid.WindowState = FormWindowState.Maximized
        End If
        Return v_fNORVEVIADashGrid
    End Function


    ''' <summary>
    ''' Like showNORVEVIADashboradLst, this builds a fresh grid report form on each call. It repeats
    ''' the same caption writes around Show and loadDashboard so a_mnuText stays visible.
    ''' </summary>
    Public Sub showNORVEVIADashboradGrid(a_dashboradID As String, ByVal a_mnuText As String)
        Dim l_form As New frmNORVEVIADashboardGridRpt
        l_form.Text = a_mnuText
        l_form.MdiParent = v_parentForm
        l_form.WindowState = FormWindowState.Maximized
        l_form.Show()
        l_form.Text = a_mnuText
        l_form.v_capForm = a_mnuText
        Application.DoEvents()
        l_form.loadDashboard(a_dashboradID)
        l_form.Text = a_mnuText
    End Sub
#End Region


    Private WithEvents v_fNORVEVIARpt As frmIPReport
    Private Function fNORVEVIARpt() As frmIPReport
        If v_fNORVEVIARpt Is Nothing OrElse v_fNORVEVIARpt.IsDisposed Then
            v_fNORVEVIARpt = New frmIPReport
            v_fNORVEVIARpt.MdiParent = v_parentForm
            v_fNORVEVIARpt.WindowState = FormWindowState.Maximized
        End If
        Return v_fNORVEVIARpt
    End Function
    ''' <summary>
    ''' loadData runs only after Show and DoEvents, so the report window is on screen before its
    ''' data is fetched.
    ''' </summary>
    Public Sub showNORVEVIAReport()
        fNORVEVIARpt.Show()
        Application.DoEvents()
        fNORVEVIARpt.loadData()
    End Sub
    Private WithEvents v_fNORVEVIADashMNG As frmNORVEVIADashboardMNG
    Private Function fNORVEVIADashMNG() As frmNORVEVIADashboardMNG
        If v_fNORVEVIADashMNG Is Nothing OrElse v_fNORVEVIADashMNG.IsDisposed Then
            v_fNORVEVIADashMNG = New frmNORVEVIADashboardMNG
            v_fNORVEVIADashMNG.MdiParent = v_parentForm
            v_fNORVEVIADashMNG.WindowState = FormWindowState.Maximized
        End If
        Return v_fNORVEVIADashMNG
    End Function
    ''' <summary>
    ''' initForm runs before Show, and loadData only after Show and DoEvents. The form is therefore
    ''' prepared before it first appears and is filled once it is visible.
    ''' </summary>
    Public Sub showNORVEVIADashMNG()
        fNORVEVIADashMNG.initForm()
        fNORVEVIADashMNG.Show()
        Application.DoEvents()
        fNORVEVIADashMNG.loadData()
    End Sub
#End Region
    ''' <summary>
    ''' The parameter has no type, so it is Object and any form can be passed. ByRef has no effect
    ''' because nothing assigns to it. The value goes through the property setter, which stores it
    ''' without checks.
    ''' </summary>
    Sub New(ByRef a_parentForm)
        v_parentForm = a_parentForm

    End Sub
    ''' <summary>
    ''' Unlike most factories, this one leaves WindowState at the form's own setting.
    ''' </summary>
    Public Function fImportW() As frmImportFromWord
        If v_fImportW Is Nothing OrElse v_fImportW.IsDisposed Then
            v_fImportW = New frmImportFromWord
            v_fImportW.MdiParent = v_parentForm
        End If
        Return v_fImportW
    End Function
    Public Sub showImportForm(a_frmCap As String)
        fImportW.Show()
        fImportW.Text = a_frmCap

    End Sub
    ''' <summary>
    ''' Builds and shows a new maximized window on every call and overwrites the field. An earlier
    ''' window stays open, but this class no longer holds it.
    ''' </summary>
    Public Function fApprovedRef() As frmNORVEVIAApproved
        v_fApprovedRef = New frmNORVEVIAApproved
        v_fApprovedRef.MdiParent = v_parentForm
        v_fApprovedRef.WindowState = FormWindowState.Maximized
        v_fApprovedRef.Show()

        Return v_fApprovedRef
    End Function
    ''' <summary>
    ''' Calls fApprovedRef only once and then sets the caption through the field, because a second
    ''' call to fApprovedRef would open another window.
    ''' </summary>
    Public Sub showApprovedRef(a_name As String, a_frmCap As String)
        fApprovedRef.ShowForm(a_name)
        v_fApprovedRef.Text = a_frmCap

    End Sub
    ''' <summary>
    ''' The plan factories below cache one window each, like the others, but do not maximize it.
    ''' </summary>
    Public Function fPlanMgr() As frmPlanManager
        If v_fPlanMgr Is Nothing OrElse v_fPlanMgr.IsDisposed Then
            v_fPlanMgr = New frmPlanManager
            v_fPlanMgr.MdiParent = v_parentForm
        End If
        Return v_fPlanMgr
    End Function
    Public Function fPlanRPT() As frmPlanApprovalsRpt
        If v_fPlanrpt Is Nothing OrElse v_fPlanrpt.IsDisposed Then
            v_fPlanrpt = New frmPlanApprovalsRpt
            v_fPlanrpt.MdiParent = v_parentForm
        End If
        Return v_fPlanrpt
    End Function
    Public Function fPlanTotalRPT() As frmPlanReport
        If v_fPlanTotalrpt Is Nothing OrElse v_fPlanTotalrpt.IsDisposed Then
            v_fPlanTotalrpt = New frmPlanReport
            v_fPlanTotalrpt.MdiParent = v_parentForm
        End If
        Return v_fPlanTotalrpt
    End Function
    Public Function fFavReplication() As frmPlanReplication
        If v_fFavRepl Is Nothing OrElse v_fFavRepl.IsDisposed Then
            v_fFavRepl = New frmPlanReplication
            v_fFavRepl.MdiParent = v_parentForm
        End If
        Return v_fFavRepl
    End Function
    Public Function fLawNoteList() As frmLawNoteList
        If v_fLawNoteList Is Nothing OrElse v_fLawNoteList.IsDisposed Then
            v_fLawNoteList = New frmLawNoteList
            v_fLawNoteList.MdiParent = v_parentForm
            v_fLawNoteList.WindowState = FormWindowState.Maximized
        End If
        Return v_fLawNoteList
    End Function

    ''' <summary>
    ''' Cached search window shared by showSearchBrisabex; fSearchShoora keeps its own instance of
    ''' the same form class.
    ''' </summary>
    Public Function fSearchBrisabex() As frmSearchBrisabex
        If v_fSearchBrisabex Is Nothing OrElse v_fSearchBrisabex.IsDisposed Then
            v_fSearchBrisabex = New frmSearchBrisabex
            v_fSearchBrisabex.MdiParent = v_parentForm
        End If
        Return v_fSearchBrisabex
    End Function
    ''' <summary>
    ''' This field holds a second, separate instance of frmSearchBrisabex, so it does not share a
    ''' window with fSearchBrisabex.
    ''' </summary>
    Public Function fSearchShoora() As frmSearchBrisabex
        If v_fSearchShoora Is Nothing OrElse v_fSearchShoora.IsDisposed Then
            v_fSearchShoora = New frmSearchBrisabex
            v_fSearchShoora.MdiParent = v_parentForm
        End If
        Return v_fSearchShoora
    End Function
    Public Function fWordProcess() As frmTopicProcessing
        If v_fWordProc Is Nothing OrElse v_fWordProc.IsDisposed Then
            v_fWordProc = New frmTopicProcessing
            v_fWordProc.MdiParent = v_parentForm
        End If
        Return v_fWordProc
    End Function
    Public Function fTngList() As frmTanghihList
        If v_fTngList Is Nothing OrElse v_fTngList.IsDisposed Then
            v_fTngList = New frmTanghihList
            v_fTngList.MdiParent = v_parentForm
        End If
        Return v_fTngList
    End Function
    Public Function fRailwayImp() As frmRailWayImport
        If v_fRailwayImp Is Nothing OrElse v_fRailwayImp.IsDisposed Then
            v_fRailwayImp = New frmRailWayImport
            v_fRailwayImp.MdiParent = v_parentForm
        End If
        Return v_fRailwayImp
    End Function
    Public Function fRailwayWebsite() As frmConvertBedasht
        If v_fRailwayWebsite Is Nothing OrElse v_fRailwayWebsite.IsDisposed Then
            v_fRailwayWebsite = New frmConvertBedasht
            v_fRailwayWebsite.MdiParent = v_parentForm
        End If
        Return v_fRailwayWebsite
    End Function
    ''' <summary>
    ''' Shows the cached list, then applies the caption.
    ''' </summary>
    Public Sub showTanghihListWithPlan(a_frmCap As String)
        fTngList.Show()
        fTngList.Text = a_frmCap
    End Sub
    Public Function fSecWithPlnList() As frmSectionWithPlnList
        If v_fSecWithPlnList Is Nothing OrElse v_fSecWithPlnList.IsDisposed Then
            v_fSecWithPlnList = New frmSectionWithPlnList
            v_fSecWithPlnList.MdiParent = v_parentForm
        End If
        Return v_fSecWithPlnList
    End Function
    ''' <summary>
    ''' Clearing the field first makes the factory build a new window on every call. A window from
    ''' an earlier call stays open, but it can no longer be reached through this class.
    ''' </summary>
    Public Sub showListOfSectionHasPlans(a_frmCap As String)
        v_fSecWithPlnList = Nothing
        fSecWithPlnList.Show()
        fSecWithPlnList.Text = a_frmCap
    End Sub
    Private v_fNORVEVIARptAllPhase As frmNORVEVIARptAllPhase
    Public Function fNORVEVIARptAllPhase() As frmNORVEVIARptAllPhase
        If v_fNORVEVIARptAllPhase Is Nothing OrElse v_fNORVEVIARptAllPhase.IsDisposed Then
            v_fNORVEVIARptAllPhase = New frmNORVEVIARptAllPhase
            v_fNORVEVIARptAllPhase.MdiParent = v_parentForm
        End If
        Return v_fNORVEVIARptAllPhase
    End Function
    ''' <summary>
    ''' Forces a fresh window, like showListOfSectionHasPlans. A blank or all-space caption keeps
    ''' the form's own Text. a_frmCap must not be Nothing, because Trim is called on it.
    ''' </summary>
    Public Sub showAIPRPTAllPhase(a_frmCap As String)
        v_fNORVEVIARptAllPhase = Nothing
        fNORVEVIARptAllPhase.Show()
        If Not a_frmCap.Trim.Equals("") Then
            fNORVEVIARptAllPhase.Text = a_frmCap
        End If


    End Sub
    ''' <summary>
    ''' Builds a new window on each call and parents it to g_mdiForm, not v_parentForm, so the
    ''' tab-control rule in the getter does not apply here. The caption keeps the form's own Text
    ''' and appends a space and a_frmCap.
    ''' </summary>
    Public Sub showApprovedExport(a_frmCap As String)
        Dim l_fApprovedExport As frmApprovedExport
        l_fApprovedExport = New frmApprovedExport
        l_fApprovedExport.MdiParent = g_mdiForm
        l_fApprovedExport.Text = l_fApprovedExport.Text & " " & a_frmCap
        l_fApprovedExport.Show()
    End Sub
    ''' <summary>
    ''' Shows the cached import window and sets its caption; the import itself is left to that form.
    ''' </summary>
    Public Sub importRailwayData(a_frmCap As String)
        fRailwayImp.Show()
        fRailwayImp.Text = a_frmCap


    End Sub
    ''' <summary>
    ''' Shows the cached conversion window and sets its caption, in the same order as
    ''' importRailwayData.
    ''' </summary>
    Public Sub send2WebsiteRailwayData(a_frmCap As String)
        fRailwayWebsite.Show()
        fRailwayWebsite.Text = a_frmCap


    End Sub

    ''' <summary>
    ''' Replaces every row of a_table in the target database with the rows of the same table read
    ''' through getSQLiteNahadDT. It reads all source rows, marks them as new, then in one
    ''' transaction deletes the target rows and lets an adapter insert the marked rows. Any
    ''' exception shows a message and rolls back, so the target keeps its old rows when the delete
    ''' or the insert fails. The caption is not restored here; updateLawBrowser4FromBehServDataAll
    ''' resets it.
    ''' </summary>
    Private Sub updateDataFromBrisabex(a_table As String)
        Dim l_cnn As SQLiteConnection = getSQLiteCnnCust()
        Dim l_trn As SQLiteTransaction = Nothing
        ' The caption is saved once. Every status below is this base plus a suffix, so the
        ' messages replace each other instead of piling up.
        Dim l_cap As String = v_parentForm.text
        Dim l_cnt As Integer = 0
        Dim l_dtsource As DataTable

        Try
            v_parentForm.text = l_cap & " fetch from " & a_table & " start "
            Application.DoEvents()
            ' The table name is concatenated straight into the SQL, so a_table must be a plain
            ' name that exists in both databases.
            l_dtsource = getSQLiteNahadDT("select * from " & a_table, Nothing, "")
            v_parentForm.text = l_cap & " fetch from " & a_table & " end "
            Application.DoEvents()
            ' l_cntRows only feeds the progress caption, e.g. "count 3 of 120".
            Dim l_cntRows As Integer = l_dtsource.Rows.Count
            For Each rw As DataRow In l_dtsource.Rows
                l_cnt = l_cnt + 1
                v_parentForm.text = l_cap & " Proccess from " & a_table & " count " & l_cnt.ToString.Trim & " of " & l_cntRows.ToString.Trim
                Application.DoEvents()

                ' Rows filled from a query are normally Unchanged, and an adapter Update inserts
                ' only rows in the Added state, so SetAdded turns each row into a pending insert.
                ' Rows already Added are left as they are; SetAdded throws for rows in any state
                ' other than Unchanged.
                If Not rw.RowState = DataRowState.Added Then
                    rw.SetAdded()

                End If
            Next
            ' The transaction starts only after the read. The delete and the inserts commit or
            ' fail together, but the source read is outside the transaction.
            l_trn = l_cnn.BeginTransaction
            v_parentForm.text = l_cap & " delete from " & a_table & " start "
            Application.DoEvents()
            SQLiteExecCust("delete from " & a_table, l_trn)
            v_parentForm.text = l_cap & " delete from " & a_table & " end "
            Application.DoEvents()
            v_parentForm.text = l_cap & " update table " & a_table & " start "
            Application.DoEvents()
            ' The adapter is built from the same select on the shared connection and transaction,
            ' so its inserts join the delete. With 3 source rows, Update issues 3 inserts after
            ' the delete.
            getSQliteDACompleteCust("select * from " & a_table, l_cnn, l_trn).Update(l_dtsource)
            l_trn.Commit()
            v_parentForm.text = l_cap & " update table " & a_table & " end "
            Application.DoEvents()

        Catch ex As Exception
            MsgBox(a_table & " data erro : " & vbCrLf & ex.Message, MsgBoxStyle.Critical, a_table & " data")
            ' l_trn is still Nothing when the failure came before BeginTransaction, for example in
            ' the read, and then there is nothing to roll back.
            If Not l_trn Is Nothing Then l_trn.Rollback()
        End Try
    End Sub

    ''' <summary>
    ''' Same replacement as updateDataFromBrisabex, but each row becomes a literal INSERT statement
    ''' instead of going through an adapter, and all of them run in one transaction.
    ''' </summary>
    Private Sub updateDataFromBrisabexWithRows(a_table As String)
        Dim l_cnn As SQLiteConnection = getSQLiteCnnCust()
        Dim l_trn As SQLiteTransaction = Nothing
        Dim l_dtsource As DataTable
        Dim l_sqlinto As String = ""
        Dim l_sqlvalues As String = ""
        ' As in updateDataFromBrisabex, the saved caption is the base of every progress message
        ' and is left for the caller to restore.
        Dim l_cap As String = v_parentForm.text
        Dim l_cnt As Integer = 0

        Try
            v_parentForm.text = l_cap & " fetch from " & a_table & " start "
            Application.DoEvents()
            l_dtsource = getSQLiteNahadDT("select * from " & a_table, Nothing, "")
            v_parentForm.text = l_cap & " fetch from " & a_table & " end "
            Application.DoEvents()
            ' Here the transaction opens before the delete, and every row insert below joins it.
            l_trn = l_cnn.BeginTransaction
            v_parentForm.text = l_cap & " delete from " & a_table & " start "
            Application.DoEvents()
            SQLiteExecCust("delete from " & a_table, l_trn)
            v_parentForm.text = l_cap & " delete from " & a_table & " end "
            Application.DoEvents()
            Dim l_cntRows As Integer = l_dtsource.Rows.Count
            For Each rw As DataRow In l_dtsource.Rows
                l_cnt = l_cnt + 1
                v_parentForm.text = l_cap & " Proccess from " & a_table & " count " & l_cnt.ToString.Trim & " of " & l_cntRows.ToString.Trim
                Application.DoEvents()
                ' Both lists are reset for each row. Column names come from the source DataTable,
                ' so the target must have columns with the same names.
                l_sqlinto = ""
                l_sqlvalues = ""
                For Each c As DataColumn In l_dtsource.Columns
                    l_sqlinto = l_sqlinto & IIf(l_sqlinto.Trim.Equals(""), "", ",") & c.ColumnName
                    ' sd turns DBNull into an empty string first, and IsNumeric then picks the
                    ' form: a value such as 12 is written bare. For a non-numeric value the ",'"
                    ' separator supplies the opening quote and the closing quote follows the
                    ' value, with single quotes inside doubled, so it's is written as it''s. An
                    ' empty value is not numeric and takes the quoted branch.
                    If IsNumeric(sd(rw.Item(c.ColumnName))) Then
                        l_sqlvalues = l_sqlvalues & IIf(l_sqlvalues.Trim.Equals(""), "", ",") & sd(rw.Item(c.ColumnName)).ToString.Trim
                    Else
                        l_sqlvalues = l_sqlvalues & IIf(l_sqlvalues.Trim.Equals(""), "", ",'") & sd(rw.Item(c.ColumnName)).ToString.Trim.Replace("'", "''") & "' "
                    End If
                Next
                v_parentForm.text = l_cap & " insert table " & a_table & " start "
                Application.DoEvents()
                ' Each row is sent as its own statement in the shared transaction, so none of the
                ' new rows is visible in the target until Commit.
                SQLiteExecCust("insert into " & a_table & "(" & l_sqlinto & ") values(" & l_sqlvalues & ")", l_trn)
                v_parentForm.text = l_cap & " insert table " & a_table & " end "
                Application.DoEvents()
            Next
            v_parentForm.text = l_cap & " commit table " & a_table & " start "
            Application.DoEvents()
            l_trn.Commit()
            v_parentForm.text = l_cap & " commit table " & a_table & " end "
            Application.DoEvents()

        Catch ex As Exception
            ' The message repeats the last statement built, which points to the row being
            ' processed when the error happened. The rollback brings back the rows removed by the
            ' delete.
            MsgBox(a_table & " data erro : " & vbCrLf & ex.Message & vbCrLf & "insert into " & a_table & "(" & l_sqlinto & ") values(" & l_sqlvalues & ")" & vbCrLf & l_sqlvalues, MsgBoxStyle.Critical, a_table & " data")
            If Not l_trn Is Nothing Then l_trn.Rollback()
        End Try
    End Sub

    ''' <summary>
    ''' Renumbers the sno column of lwlaw rows by category and approval order. Rows are read by
    ''' date, using APPROVEDATELast where APPROVEDATE is null. Each row gets a prefix for its
    ''' category followed by a running count within that category, and the updates are sent in
    ''' batches. a_isSQLIte picks the SQLite helpers with one transaction, or getDT and SQLExecCMD
    ''' with no transaction opened here.
    ''' </summary>
    Public Sub updateSnoLaw(a_isSQLIte As Boolean)
        Dim l_cap As String = "clsManager.updateSnoLaw"
        Dim l_frmCap As String = v_parentForm.text
        Dim l_cnn As SQLiteConnection = Nothing
        If a_isSQLIte Then
            l_cnn = getSQLiteCnnCust()
        End If
        Dim l_trn As SQLiteTransaction = Nothing
        Dim l_dtLaw As DataTable
        Dim l_upd As String = ""
        Dim l_cntLaw As Integer = 0
        Dim l_cntReg As Integer = 0
        Dim l_cntOpi As Integer = 0
        Dim l_sno As Decimal = 0
        Dim l_new_sno As Decimal = 0
        Try
            v_parentForm.text = l_frmCap & " fetch from lwlaw start "
            Application.DoEvents()
            ' The Yes/No question is asked before the read. Yes adds "where islaw<>0" to the
            ' query, so only rows flagged as laws are fetched and renumbered; No renumbers every
            ' row.
            Dim l_ch As MsgBoxResult = MsgBox("آيا فقط قوانين شماره گذاري شود؟", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "شماره گذاري فقط قوانين؟؟")
            If a_isSQLIte Then
                ' The SQLite query uses ifnull and the other uses isnull. The second also sorts by
                ' id, so rows with equal dates get a fixed order there.
                l_dtLaw = getSQLiteDTCust("select id," & _
                                      "ifnull(APPROVEDATE,APPROVEDATELast) APPROVEDATELast," & _
                                      "ifnull(islaw,0) islaw ," & _
                                      "ifnull(ISREGULATION,0) ISREGULATION," & _
                                      "ifnull(ISOPINION,0) ISOPINION,ifnull(ISCONGRESS,0) ISCONGRESS  from lwlaw " & IIf(l_ch = MsgBoxResult.Yes, " where islaw<>0 ", "") & " order by ifnull(APPROVEDATE,APPROVEDATELast) asc", Nothing)
            Else
                l_dtLaw = getDT("select id," & _
                                      "isnull(APPROVEDATE,APPROVEDATELast) APPROVEDATELast," & _
                                      "isnull(islaw,0) islaw ," & _
                                      "isnull(ISREGULATION,0) ISREGULATION," & _
                                      "isnull(ISOPINION,0) ISOPINION,isnull(ISCONGRESS,0) ISCONGRESS  from lwlaw " & IIf(l_ch = MsgBoxResult.Yes, " where islaw<>0 ", "") & " order by isnull(APPROVEDATE,APPROVEDATELast) asc,id", "updateNewData.updateSnoLaw.getDTLaw")
            End If
            v_parentForm.text = l_frmCap & " fetch from lwlaw end "
            Application.DoEvents()
            ' The transaction exists only on the SQLite path, and l_cnn is Nothing on the other
            ' one.
            If a_isSQLIte Then l_trn = l_cnn.BeginTransaction
            Dim l_cnt As Integer = l_dtLaw.Rows.Count
            Dim l_tanghih As String = ""
            Dim l_recordCount As Integer = 0
            Dim l_multiQ As New Text.StringBuilder("")
            Dim l_cntSarayand As Integer = 0
            For Each rw As DataRow In l_dtLaw.Rows
                ' l_new_sno only counts rows for the progress caption.
                l_new_sno = l_new_sno + 1
                ' The first true flag wins, in the order islaw, ISREGULATION, ISOPINION,
                ' ISCONGRESS, and a row with none of them gets prefix 90. The number is the prefix
                ' followed by the count as text, converted with Val: the third law gives
                ' Val("103") = 103, and the twelfth regulation gives 3012. The flags can be tested
                ' as Booleans because the queries replace null with 0.
                If rw("islaw") Then
                    l_cntLaw = l_cntLaw + 1
                    l_tanghih = "10"
                    l_sno = Val(l_tanghih & l_cntLaw.ToString.Trim)
                ElseIf rw("ISREGULATION") Then
                    l_cntReg = l_cntReg + 1
                    l_tanghih = "30"
                    l_sno = Val(l_tanghih & l_cntReg.ToString.Trim)
                ElseIf rw("ISOPINION") Then
                    l_cntOpi = l_cntOpi + 1
                    l_tanghih = "70"
                    l_sno = Val(l_tanghih & l_cntOpi.ToString.Trim)
                ElseIf rw("ISCONGRESS") Then
                    l_cntOpi = l_cntOpi + 1
                    l_tanghih = "80"
                    l_sno = Val(l_tanghih & l_cntOpi.ToString.Trim)
                Else
                    l_cntSarayand = l_cntSarayand + 1
                    l_tanghih = "90"
                    l_sno = Val(l_tanghih & l_cntSarayand.ToString.Trim)
                End If

                v_parentForm.text = l_frmCap & "start update from lwlaw count " & l_new_sno.ToString.Trim & " of " & l_cnt.ToString.Trim
                Application.DoEvents()

                ' One update statement is queued per row, ended by ";" and CRLF. The rows are only
                ' sent when the queue reaches 5000 or the loop ends.
                l_multiQ.Append(" update lwlaw set sno=" & l_sno.ToString.Trim & "  where id=" & rw("id").ToString.Trim & " ; " & vbCrLf)
                ' Worked case: with 12000 rows the buffer is sent and cleared at rows 5000 and
                ' 10000, and the last 2000 statements go out after the loop.
                l_recordCount = l_recordCount + 1
                If l_recordCount Mod 5000 = 0 Then
                    If a_isSQLIte Then
                        SQLiteExecCust(l_multiQ.ToString.Trim, l_trn)
                    Else
                        SQLExecCMD(l_multiQ.ToString.Trim, "updateNewData.updateSnoLaw.updateLawSNO1")
                    End If
                    l_multiQ.Clear()
                End If

                v_parentForm.text = l_frmCap & "end update from lwlaw count " & l_new_sno.ToString.Trim & " of " & l_cnt.ToString.Trim
                Application.DoEvents()
            Next
            ' Length > 1 skips the last send when the buffer was just cleared at an exact multiple
            ' of 5000. On the non-SQLite path a message box comes first, and the final batch waits
            ' until the user closes it.
            If l_multiQ.Length > 1 Then
                If a_isSQLIte Then
                    SQLiteExecCust(l_multiQ.ToString.Trim, l_trn)
                Else
                    MsgBox("در حال ثبت آخرين بروزرسانی در بانک اطلاعاتي", MsgBoxStyle.Information, "در حال ثبت. لطفا برای ادامه کلیدی فشار دهید")

                    SQLExecCMD(l_multiQ.ToString.Trim, "updateNewData.updateSnoLaw.updateLawSNO2")
                End If
            End If
            v_parentForm.text = l_frmCap & " commit table lwlaw start "
            Application.DoEvents()
            ' Only the SQLite path has a transaction. Because any exception before this point
            ' rolls it back, that path keeps either all the new numbers or none of them.
            If a_isSQLIte Then l_trn.Commit()
            v_parentForm.text = l_frmCap & " اتمام عمليات شماره گذاري " & vbCrLf & " commit table lwlaw end "
            Application.DoEvents()
            l_dtLaw.Clear()
        Catch ex As Exception
            MsgBox("lwlaw update error : " & vbCrLf & ex.Message, MsgBoxStyle.Critical, "lwlawupdate")
            If a_isSQLIte Then
                If Not l_trn Is Nothing Then l_trn.Rollback()
            End If

        End Try
        ' Runs after success or failure: it shows whatever the caption last said, then restores
        ' the original caption.
        MsgBox(v_parentForm.text, MsgBoxStyle.Information, "")
        v_parentForm.text = l_frmCap
        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Fills lwlaw.statuscap in two passes. First, for each status id 1 to 11 in
    ''' f_cmbasetableid_laststatus, it writes the fixed caption from getLawStatusCaption; a null id
    ''' counts as 0 and matches none. Second, rows with f_lwlawstatusid above 0 take the caption
    ''' from lwlawstatus, which overwrites the first pass for those rows. Statements run without a
    ''' transaction, so a failure leaves the earlier ones applied, and the caption is not restored.
    ''' </summary>
    Public Sub redunduntStstusCap(a_isSQLIte As Boolean)
        Dim l_frmCap As String

        l_frmCap = v_parentForm.text

        Try
            v_parentForm.text = l_frmCap & " update 1  start "
            Application.DoEvents()
            ' The loop stops at 11, so ids 12 to 16, which getLawStatusCaption also maps, get no
            ' caption in this pass.
            For l_ind As Integer = 1 To 11
                If a_isSQLIte Then
                    SQLiteExecCust("update lwlaw  set statuscap='" & getLawStatusCaption(l_ind) & "' where ifnull(f_cmbasetableid_laststatus,0)=" & l_ind.ToString.Trim, Nothing)
                Else
                    SQLExecCMD("update lwlaw  set statuscap='" & getLawStatusCaption(l_ind) & "' where isnull(f_cmbasetableid_laststatus,0)=" & l_ind.ToString.Trim, "updateNewData.redunduntStstusCap.update1")

                End If
            Next
            v_parentForm.text = l_frmCap & " update 2  start "
            Application.DoEvents()
            If a_isSQLIte Then
                SQLiteExecCust("update lwlaw  set statuscap=(select caption from lwlawstatus where lwlawstatus.id=lwlaw.f_lwlawstatusid) where ifnull(f_lwlawstatusid,0)>0", Nothing)

            Else
                SQLExecCMD("update lwlaw  set statuscap=(select caption from lwlawstatus where lwlawstatus.id=lwlaw.f_lwlawstatusid) where isnull(f_lwlawstatusid,0)>0", "updateNewData.redunduntStstusCap.update2")

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "redundunt status caption")
        End Try
    End Sub

    ''' <summary>
    ''' Copies f_lwlawtypeid, f_lwlawstatusid and f_lwlawtanghihid from lwlaw, read through
    ''' getSQLiteNahadDT, onto the target lwlaw rows with the same id. It issues one update per row
    ''' inside one transaction. Only source rows with at least one of the three set are read. An
    ''' empty value is written as SQL null, so a source row with only a type id clears the other two
    ''' columns in the target. Target rows with no matching id are not touched.
    ''' </summary>
    Public Sub updateLawTypeStatusTanghihIDs()
        Dim l_frmCap As String
        Dim l_cnn As SQLiteConnection

        l_frmCap = v_parentForm.text
        l_cnn = getSQLiteCnnCust()
        Dim l_trn As SQLiteTransaction = Nothing
        Dim l_dtLaw As DataTable
        Dim l_cntTotal As Decimal = 0
        Dim l_new_sno As Decimal = 0
        Try
            v_parentForm.text = l_frmCap & " fetch from lwlaw of Brisabex start "
            Application.DoEvents()


            l_dtLaw = getSQLiteNahadDT("select id,f_lwlawtypeid,f_lwlawstatusid,f_lwlawtanghihid  from lwlaw where not f_lwlawstatusid is null or  not f_lwlawtanghihid is null or not f_lwlawtypeid is null ", Nothing, "")
            v_parentForm.text = l_frmCap & " fetch from lwlaw end "
            Application.DoEvents()

            ' One transaction covers every row update, so an error in any row rolls back all of
            ' them.
            l_trn = l_cnn.BeginTransaction

            Dim l_cnt As Integer = l_dtLaw.Rows.Count
            Dim l_tanghih As String = ""
            For Each rw As DataRow In l_dtLaw.Rows
                l_new_sno = l_new_sno + 1

                v_parentForm.text = l_frmCap & "start lwlawupdateTypeStatusTanghih count " & l_new_sno.ToString.Trim & " of " & l_cnt.ToString.Trim
                Application.DoEvents()
                ' sd turns DBNull into an empty string, and the IIf below maps that to null; other
                ' values go in as written. For example, type 4, no status and tanghih 2 produce
                ' "set f_lwlawtypeid=4,f_lwlawstatusid= null ,f_lwlawtanghihid=2".
                Dim l_lwlawtypeid As String = sd(rw("f_lwlawtypeid")).ToString.Trim
                Dim l_f_lwlawstatusid As String = sd(rw("f_lwlawstatusid")).ToString.Trim
                Dim l_f_lwlawtanghihid As String = sd(rw("f_lwlawtanghihid")).ToString.Trim

                SQLiteExecCust("update lwlaw set f_lwlawtypeid=" & IIf(l_lwlawtypeid.Trim.Equals(""), " null ", l_lwlawtypeid) & ",f_lwlawstatusid=" & IIf(l_f_lwlawstatusid.Trim.Equals(""), " null ", l_f_lwlawstatusid) & ",f_lwlawtanghihid=" & IIf(l_f_lwlawtanghihid.Trim.Equals(""), " null ", l_f_lwlawtanghihid) & "  where id=" & rw("id").ToString.Trim, l_trn)
                v_parentForm.text = l_frmCap & "end lwlawupdateTypeStatusTanghih count " & l_new_sno.ToString.Trim & " of " & l_cnt.ToString.Trim
                Application.DoEvents()

            Next
            v_parentForm.text = l_frmCap & " commit table lwlaw start "
            Application.DoEvents()
            l_trn.Commit()
            v_parentForm.text = l_frmCap & " اتمام عمليات بروزرساني نوع قانون ، وضعيت و تنقيح " & vbCrLf & " commit table lwlaw of new DB end "
            Application.DoEvents()
            l_dtLaw.Clear()
        Catch ex As Exception
            MsgBox("lwlawupdateTypeStatusTanghih update error : " & vbCrLf & ex.Message, MsgBoxStyle.Critical, "lwlawupdateTypeStatusTanghih")
            If Not l_trn Is Nothing Then l_trn.Rollback()
        End Try
        ' As in updateSnoLaw, the final caption is shown in a message box whether or not the copy
        ' succeeded, then the original caption is put back.
        MsgBox(v_parentForm.text, MsgBoxStyle.Information, "")
        v_parentForm.text = l_frmCap
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Does the same copy as updateLawTypeStatusTanghihIDs for lwsection, with two columns:
    ''' f_lwlawstatusid and f_lwlawtanghihid. It reads source rows where either column is set and
    ''' updates the target rows by id in one transaction, writing empty values as null. Commit
    ''' happens after the last row, and any error rolls back the whole table.
    ''' </summary>
    Public Sub updateTanghihDataLawAndSec()
        Dim l_frmCap As String
        Dim l_cnn As SQLiteConnection

        l_frmCap = v_parentForm.text
        l_cnn = getSQLiteCnnCust()
        Dim l_trn As SQLiteTransaction = Nothing
        Dim l_dtSec As DataTable
        Dim l_sno As String = ""
        Dim l_upd As String = ""
        Dim l_recordCount As Integer = 0


        Try
            v_parentForm.text = l_frmCap & " fetch from lwsection start "
            Application.DoEvents()


            l_dtSec = getSQLiteNahadDT("select id,f_lwlawstatusid,f_lwlawtanghihid from lwsection where not f_lwlawstatusid is null or  not f_lwlawtanghihid is null ", Nothing, "")
            v_parentForm.text = l_frmCap & " fetch from lwsection end "
            Application.DoEvents()

            l_trn = l_cnn.BeginTransaction

            Dim l_cnt As Integer = l_dtSec.Rows.Count
            For Each rw As DataRow In l_dtSec.Rows
                l_recordCount = l_recordCount + 1
                v_parentForm.text = l_frmCap & "start update from lwsection count " & l_recordCount.ToString.Trim & " of " & l_cnt.ToString.Trim
                Application.DoEvents()
                ' For example, a section with status 3 and no tanghih gets "set
                ' f_lwlawstatusid=3,f_lwlawtanghihid= null  where id=...".
                l_upd = "update lwsection set f_lwlawstatusid=" & IIf(sd(rw("f_lwlawstatusid")).ToString.Trim.Equals(""), " null ", sd(rw("f_lwlawstatusid")).ToString.Trim) & _
                                        ",f_lwlawtanghihid=" & IIf(sd(rw("f_lwlawtanghihid")).ToString.Trim.Equals(""), " null ", sd(rw("f_lwlawtanghihid")).ToString.Trim) & _
                                        "  where id=" & rw("id").ToString.Trim
                SQLiteExecCust(l_upd, l_trn)
                v_parentForm.text = l_frmCap & "end update from lwsection count " & l_recordCount.ToString.Trim & " of " & l_cnt.ToString.Trim
                Application.DoEvents()

            Next
            v_parentForm.text = l_frmCap & " commit table lwsection start "
            Application.DoEvents()
            l_trn.Commit()
            v_parentForm.text = l_frmCap & " اتمام عمليات بروزرساني اطلاعات تنقيحي روي ديتابيس جديد " & " commit table lwsection end "
            Application.DoEvents()
        Catch ex As Exception
            MsgBox("lwsection update error : " & vbCrLf & ex.Message, MsgBoxStyle.Critical, "lwsection")
            If Not l_trn Is Nothing Then l_trn.Rollback()
        End Try
        MsgBox(v_parentForm.text, MsgBoxStyle.Information, "")
        v_parentForm.text = l_frmCap
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Copies the listed tables one after another with updateDataFromBrisabex, except lwlawnote,
    ''' which uses the statement-per-row variant. Each copy catches its own errors and rolls back
    ''' only its own table, so a failing table shows a message and the remaining tables still run.
    ''' The target tables must already exist, as updateLawBrowser4FromBrisabexServerDDL creates
    ''' them; otherwise the delete in each copy fails. The caption is restored after the closing
    ''' message.
    ''' </summary>
    Public Sub updateLawBrowser4FromBehServDataAll()
        Dim l_cap As String = v_parentForm.text
        v_parentForm.text = l_cap & " start lwlawtype ... "
        Application.DoEvents()
        updateDataFromBrisabex("lwlawtype")

        v_parentForm.text = l_cap & " start lwlawstatus ... "
        Application.DoEvents()
        updateDataFromBrisabex("lwlawstatus")

        v_parentForm.text = l_cap & " start lwlawplan ... "
        Application.DoEvents()
        updateDataFromBrisabex("lwlawplan")

        v_parentForm.text = l_cap & " start lwplan ... "
        Application.DoEvents()
        updateDataFromBrisabex("lwplan")


        v_parentForm.text = l_cap & " start lwlawnote ... "
        Application.DoEvents()
        updateDataFromBrisabexWithRows("lwlawnote")


        v_parentForm.text = l_cap & " start lwfavitems ... "
        Application.DoEvents()
        updateDataFromBrisabex("lwfavitems")


        v_parentForm.text = l_cap & " start lwfav ... "
        Application.DoEvents()
        updateDataFromBrisabex("lwfav")


        v_parentForm.text = l_cap & " start lwlawtanghih ... "
        Application.DoEvents()
        updateDataFromBrisabex("lwlawtanghih")

        v_parentForm.text = l_cap & " start MMKeyword ... "
        Application.DoEvents()
        updateDataFromBrisabex("MMKeyword")


        v_parentForm.text = l_cap & " start MMKeywordProccessd ... "
        Application.DoEvents()
        updateDataFromBrisabex("MMKeywordProccessd")


        v_parentForm.text = l_cap & " start WordBlackList ... "
        Application.DoEvents()
        updateDataFromBrisabex("WordBlackList")

        v_parentForm.text = l_cap & " start lwsectionedited ... "
        Application.DoEvents()
        updateDataFromBrisabex("lwsectionedited")

        v_parentForm.text = l_cap & " start MMKeywordProccessdApproved ... "
        Application.DoEvents()
        updateDataFromBrisabex("MMKeywordProccessdApproved")

        v_parentForm.text = l_cap & " اتمام عمليات انتقال اطلاعات از سرور  به ديتابيس جديد "
        Application.DoEvents()
        MsgBox(v_parentForm.text, MsgBoxStyle.Information, "")
        v_parentForm.text = l_cap
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Adds the extra lwlaw and lwsection columns and creates the lookup and working tables that
    ''' the copy jobs fill, with every statement run under a Nothing transaction. The statements sit
    ''' in Try blocks, and a failure shows a message and skips only the rest of its own block. On a
    ''' second run, for example, the first lwlaw column that already exists stops the other seven
    ''' lwlaw additions, while each table creation is still tried on its own.
    ''' </summary>
    Public Sub updateLawBrowser4FromBrisabexServerDDL()
        Dim l_cap As String = v_parentForm.text
        v_parentForm.text = l_cap & " شروع ايجاد ساختار در ديتابيس جديد"
        Application.DoEvents()
        Dim l_sql As String
        Dim l_trn As SQLiteTransaction
        Try


            ' SQLite adds one column per ALTER TABLE statement, hence one statement per column.
            l_sql = "alter table lwlaw add column f_lwlawtypeid integer"
            l_trn = Nothing
            SQLiteExecCust(l_sql, l_trn)
            l_sql = "alter table lwlaw add column f_lwlawstatusid integer"
            l_trn = Nothing
            SQLiteExecCust(l_sql, l_trn)
            l_sql = "alter table lwlaw add column f_lwlawtanghihid integer"
            l_trn = Nothing
            SQLiteExecCust(l_sql, l_trn)
            l_sql = "alter table lwlaw add column sno decimal "
            l_trn = Nothing
            SQLiteExecCust(l_sql, l_trn)
            l_sql = "alter table lwlaw add column APPROVEDATELast VarChar(10) "
            l_trn = Nothing
            SQLiteExecCust(l_sql, l_trn)

            l_sql = "alter table lwlaw add column F_CMORGANIZATIONIDApprover decimal "
            l_trn = Nothing
            SQLiteExecCust(l_sql, l_trn)


            l_sql = "alter table lwlaw add column approverdesc nvarchar(500)"
            l_trn = Nothing
            SQLiteExecCust(l_sql, l_trn)
            l_sql = "alter table lwlaw add column statuscap nvarchar(500)"
            l_trn = Nothing
            SQLiteExecCust(l_sql, l_trn)
        Catch ex As Exception
            MsgBox("lwlaw add col err:" & ex.Message, MsgBoxStyle.Critical, "lwlaw")
        End Try
        Try


            ' The two lwsection columns have their own Try block, so they are attempted even when
            ' the lwlaw block failed.
            l_sql = "alter table lwsection add column f_lwlawstatusid integer"
            l_trn = Nothing
            SQLiteExecCust(l_sql, l_trn)
            l_sql = "alter table lwsection add column f_lwlawtanghihid integer"
            l_trn = Nothing
            SQLiteExecCust(l_sql, l_trn)

        Catch ex As Exception
            MsgBox("lwsection add col err:" & ex.Message, MsgBoxStyle.Critical, "lwsection")
        End Try
        Try
            ' Each CREATE TABLE below has its own Try, so a table that already exists only
            ' produces its own message.
            Dim l_ddl As String = "CREATE TABLE `lwlawstatus`( id INTEGER NOT NULL,caption VARCHAR(50) NOT NULL,PRIMARY KEY(id))"
            l_trn = Nothing
            SQLiteExecCust(l_ddl, l_trn)
        Catch ex As Exception
            MsgBox("create lwlawstatus error :" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "lwlawstatus")
        End Try

        Dim sq As String = ""
        Try
            sq = "CREATE TABLE `lwsectionedited` "
            sq = sq & " ( "
            sq = sq & " id INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,"
            sq = sq & " caption varchar(4000) ,"
            sq = sq & " sectiontext TEXT NOT NULL,"
            sq = sq & " f_lwsectionid DECIMAL,"
            sq = sq & " f_lwlawid DECIMAL"
            sq = sq & " ) "
            l_trn = Nothing
            SQLiteExecCust(sq, l_trn)
        Catch ex As Exception
            MsgBox("CREATE TABLE `lwsectionedited` err:" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "lwsectionedited")
        End Try

        Try
            sq = "CREATE TABLE `WordBlackList`  "
            sq = sq & " ( "
            sq = sq & " id INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,"
            sq = sq & " WordCaption VARCHAR(8000) NOT NULL"
            sq = sq & " ) "
            l_trn = Nothing
            SQLiteExecCust(sq, l_trn)
        Catch ex As Exception
            MsgBox("CREATE TABLE `WordBlackList` err :" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "WordBlackList")
        End Try
        Try
            sq = " CREATE TABLE `MMKeywordProccessdApproved` "
            sq = sq & " ( "
            sq = sq & " wordid INTEGER NOT NULL, "
            sq = sq & " keycap VARCHAR(50), "
            sq = sq & " F_LWLAWID INTEGER, "
            sq = sq & " SecID INTEGER ) "
            l_trn = Nothing
            SQLiteExecCust(sq, l_trn)
        Catch ex As Exception
            MsgBox("CREATE TABLE `MMKeywordProccessdApproved` err: " & vbCrLf & ex.Message, MsgBoxStyle.Critical, "MMKeywordProccessdApproved")
        End Try
        Try
            sq = " CREATE TABLE `MMKeywordProccessd` "
            sq = sq & " ( "
            sq = sq & " wordid INTEGER NOT NULL, "
            sq = sq & " caption VARCHAR(50) NOT NULL, cnt INTEGER NOT NULL, f_lwplanid bigint null, "
            sq = sq & " PRIMARY KEY(wordid) "
            sq = sq & " ) "
            l_trn = Nothing
            SQLiteExecCust(sq, l_trn)
        Catch ex As Exception
            MsgBox("CREATE TABLE `MMKeywordProccessd` err :" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "MMKeywordProccessd")
        End Try
        Try
            sq = " CREATE TABLE `MMKeyword` "
            sq = sq & " ( "
            sq = sq & " id INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT, "
            sq = sq & " Caption VARCHAR(50) NOT NULL, OrderNo INTEGER "
            sq = sq & " , f_lwplanid bigint null) "

            l_trn = Nothing
            SQLiteExecCust(sq, l_trn)
        Catch ex As Exception
            MsgBox("CREATE TABLE `MMKeyword` err :" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "MMKeyword")
        End Try
        Try
            sq = " CREATE TABLE `lwlawtype` "
            sq = sq & " ( "
            sq = sq & " id INTEGER NOT NULL, "
            sq = sq & " caption VARCHAR(50) NOT NULL, "
            sq = sq & " PRIMARY KEY(id) "
            sq = sq & " ) "
            l_trn = Nothing
            SQLiteExecCust(sq, l_trn)
        Catch ex As Exception
            MsgBox(" CREATE TABLE `lwlawtype` err :" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "lwlawtype")
        End Try
        Try
            sq = " CREATE TABLE `lwlawtanghih` "
            sq = sq & " ( "
            sq = sq & " id INTEGER NOT NULL, "
            sq = sq & " caption VARCHAR(50) NOT NULL, "
            sq = sq & " PRIMARY KEY(id) "
            sq = sq & " ) "
            l_trn = Nothing
            SQLiteExecCust(sq, l_trn)
        Catch ex As Exception
            MsgBox("CREATE TABLE `lwlawtanghih` err :" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "lwlawtanghih")
        End Try
        Try
            sq = " CREATE TABLE `lwlawplan` "
            sq = sq & " ( "
            sq = sq & " id INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT, "
            sq = sq & " f_lwplanid INTEGER NOT NULL,f_lwlawsecid INTEGER NOT NULL,sectext VARCHAR(50),username VARCHAR(50)"
            sq = sq & " , planstate int, recstate int) "
            l_trn = Nothing
            SQLiteExecCust(sq, l_trn)
        Catch ex As Exception
            MsgBox("CREATE TABLE `lwlawplan err :" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "lwlawplan")
        End Try

        Try
            Dim l_ddl As String = "CREATE TABLE `lwplan` (id INTEGER NOT NULL PRIMARY KEY ,caption VARCHAR(500) NOT NULL,planlevel INTEGER , plantype INTEGER ,f_parentid INTEGER,desc1 VARCHAR(8000),hierarchy VARCHAR(2000),`lawsecId`  VARCHAR(8000) , ordno int)"
            l_trn = Nothing
            SQLiteExecCust(l_ddl, l_trn)
        Catch ex As Exception
            MsgBox("CREATE TABLE `lwplan` erro :" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "lwplan")
        End Try
        Try
            sq = " CREATE TABLE `lwlawnote`  (  id INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,  notetext VARCHAR(8000) NOT NULL,f_lwlawid INTEGER NOT NULL  , `f_lwsecid`  integer, username varchar(500) null, f_lwlawtanghihid integer, f_lwlawstatusid integer, f_lwlawid_eff decimal, f_lwsecid_eff decimal, regtime varchar(1000)) "
            l_trn = Nothing
            SQLiteExecCust(sq, l_trn)
        Catch ex As Exception
            MsgBox("CREATE TABLE `lwlawnote` err : " & vbCrLf & ex.Message, MsgBoxStyle.Critical, "lwlawnote")
        End Try


        Try
            sq = " CREATE TABLE `lwfavitems` "
            sq = sq & " ( "
            sq = sq & " id INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT, "
            sq = sq & " f_lwfavids integer  ,lwlawids VARCHAR(8000)  ,lwlawsectionids VARCHAR(8000)  ,desc1 VARCHAR(8000) "
            sq = sq & " ) "
            l_trn = Nothing
            SQLiteExecCust(sq, l_trn)
        Catch ex As Exception
            MsgBox("CREATE TABLE `lwfavitems` err :" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "lwfavitems")
        End Try
        Try
            sq = " CREATE TABLE `lwfav` "
            sq = sq & " ( "
            sq = sq & " id INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT, "
            sq = sq & " caption VARCHAR(1000) NOT NULL,lwlawids VARCHAR(8000)  ,lwlawsectionids VARCHAR(8000)  ,desc1 VARCHAR(8000) "
            sq = sq & " , f_lwplanid bigint null) "
            l_trn = Nothing
            SQLiteExecCust(sq, l_trn)
        Catch ex As Exception
            MsgBox("CREATE TABLE `lwfav` err :" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "lwfav")
        End Try
        ' The closing message is built from the saved caption, and the caption itself is reset
        ' after it.
        MsgBox(l_cap & " اتمام عمليات ايجاد ساختار در ديتابيس جديد ", MsgBoxStyle.Information, "")
        v_parentForm.text = l_cap
    End Sub

    ''' <summary>
    ''' Normalizes a cell value: DBNull and Nothing both become an empty string, and anything else
    ''' is returned unchanged. Nothing is detected by letting ToString throw NullReferenceException
    ''' rather than by a test. For example, DBNull.Value gives "" and 42 stays 42. The function has
    ''' no access modifier, so it is public.
    ''' </summary>
    Function sd(s) As Object
        Dim l_ret As Object
        If IsDBNull(s) Then
            l_ret = ""
        Else
            l_ret = s
        End If

        Try
            l_ret.ToString()
        Catch ex As NullReferenceException
            l_ret = ""
        End Try

        Return l_ret
    End Function
    ''' <summary>
    ''' Shows the cached topic processing window and sets its caption.
    ''' </summary>
    Public Sub showWordProcessing(a_frmCap As String)
        fWordProcess.Show()
        fWordProcess.Text = a_frmCap
    End Sub
    ''' <summary>
    ''' Same Show, DoEvents, init, caption order as the other list windows.
    ''' </summary>
    Public Sub showLawNoteList(a_frmCap As String)
        fLawNoteList.Show()
        Application.DoEvents()
        fLawNoteList.init()
        fLawNoteList.Text = a_frmCap


    End Sub
    ''' <summary>
    ''' Text and v_type are set before add2Tab, because the new tab page copies the form's Text for
    ''' its own caption. v_type is 1 here and 2 in showSearchShooraEngFarhangi, each on its own
    ''' instance. Show and init follow the tab placement. When add2Tab declines, the form stays as
    ''' the factory built it.
    ''' </summary>
    Public Sub showSearchBrisabex(a_frmCap As String, ByRef a_tbc As TabControl)
        fSearchBrisabex.Text = a_frmCap
        fSearchBrisabex.v_type = 1
        add2Tab(fSearchBrisabex, a_tbc)

        fSearchBrisabex.Show()
        Application.DoEvents()
        fSearchBrisabex.init()

    End Sub
    ''' <summary>
    ''' Uses the second cached instance and sets v_type 2 before Show; no init call is made and no
    ''' tab is involved.
    ''' </summary>
    Public Sub showSearchShooraEngFarhangi(a_frmCap As String)
        fSearchShoora.Text = a_frmCap
        fSearchShoora.v_type = 2
        fSearchShoora.Show()

    End Sub
    ''' <summary>
    ''' Shows the cached replication window and sets its caption.
    ''' </summary>
    Public Sub showFavReplication(a_frmCap As String)
        fFavReplication.Show()
        fFavReplication.Text = a_frmCap

    End Sub
    ''' <summary>
    ''' init runs after Show and DoEvents, so the report window paints before it loads.
    ''' </summary>
    Public Sub showPlanRPT(a_frmCap As String)
        fPlanRPT.Show()
        Application.DoEvents()
        fPlanRPT.init()
        fPlanRPT.Text = a_frmCap

    End Sub
    ''' <summary>
    ''' Unlike showPlanRPT, init runs before Show and there is no DoEvents, so the window first
    ''' appears already initialized.
    ''' </summary>
    Public Sub showTotalLawRPT(a_frmCap As String)
        fPlanTotalRPT.init()
        fPlanTotalRPT.Show()
        fPlanTotalRPT.Text = a_frmCap

    End Sub
    ''' <summary>
    ''' Same Show, DoEvents, init, caption order as showPlanRPT.
    ''' </summary>
    Public Sub showPlanMgr(a_frmCap As String)
        fPlanMgr.Show()
        Application.DoEvents()
        fPlanMgr.init()
        fPlanMgr.Text = a_frmCap

    End Sub
    Public Sub showNORVEVIAApprovedMNG(a_frmCap As String, ByRef a_tab As TabControl)
        ' Forces a new instance. Every later fNORVEVIAApprovedMNG call in this method returns that same
        ' new form.
        v_fNORVEVIAApprovedMNG = Nothing
        ' add2Tab copies the form's Text before a_frmCap is applied below, so the tab shows the
        ' form's original caption.
        add2Tab(fNORVEVIAApprovedMNG, a_tab)

        ' loadData runs once the form is visible. The caption and v_formCap are set after it, and
        ' loadDefs comes last.
        fNORVEVIAApprovedMNG.Show()
        fNORVEVIAApprovedMNG.loadData()
        fNORVEVIAApprovedMNG.Text = a_frmCap
        fNORVEVIAApprovedMNG.v_formCap = a_frmCap
        fNORVEVIAApprovedMNG.loadDefs()

    End Sub
    ''' <summary>
    ''' Moves a form into a new tab page of a_tab and selects it. Nothing happens when either
    ''' argument is Nothing or the tab control is hidden, and the form then stays as the caller
    ''' built it. The form loses its MDI parent, border, icon and taskbar entry and fills the page.
    ''' TopLevel must be False before Controls.Add, since a top-level form cannot be added to a
    ''' control.
    ''' </summary>
    Public Sub add2Tab(ByRef a_frm As Form, ByRef a_tab As TabControl)
        If a_frm Is Nothing OrElse a_tab Is Nothing Then Exit Sub
        If Not a_tab.Visible Then Exit Sub
        Dim l_tbPage As New TabPage
        l_tbPage.Visible = True
        ' The tab caption is copied once; later changes to the form's Text do not reach the tab.
        l_tbPage.Text = a_frm.Text
        a_frm.MdiParent = Nothing
        a_frm.Dock = System.Windows.Forms.DockStyle.Fill
        a_frm.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        a_frm.TopLevel = False
        a_frm.ShowInTaskbar = False
        a_frm.ShowIcon = False

        l_tbPage.Controls.Add(a_frm)
        a_tab.TabPages.Add(l_tbPage)
        ' The new page is always added last, so index TabCount - 1 selects it.
        a_tab.SelectTab(a_tab.TabCount - 1)
    End Sub
    Private v_fNORVEVIALawConformity As NORVEVIALawConformity
    ''' <summary>
    ''' Cached conformity window, maximized like most factories.
    ''' </summary>
    Public Function fNORVEVIALawConformity() As NORVEVIALawConformity
        If v_fNORVEVIALawConformity Is Nothing OrElse v_fNORVEVIALawConformity.IsDisposed Then
            v_fNORVEVIALawConformity = New NORVEVIALawConformity
            v_fNORVEVIALawConformity.MdiParent = v_parentForm
            v_fNORVEVIALawConformity.WindowState = FormWindowState.Maximized
        End If
        Return v_fNORVEVIALawConformity
    End Function
    Public Sub showNORVEVIALawConformity(a_frmCap As String)
        fNORVEVIALawConformity.Show()
        fNORVEVIALawConformity.Text = a_frmCap


    End Sub
    Private v_fappStatus As frmApprovedStatusMNG
    Public Function fAppStatus() As frmApprovedStatusMNG
        If v_fappStatus Is Nothing OrElse v_fappStatus.IsDisposed Then
            v_fappStatus = New frmApprovedStatusMNG
            v_fappStatus.MdiParent = v_parentForm
            v_fappStatus.WindowState = FormWindowState.Maximized
        End If
        Return v_fappStatus
    End Function
    ''' <summary>
    ''' Clearing the field forces a new status window on each call; an earlier one stays open
    ''' without a reference here.
    ''' </summary>
    Public Sub showApprovedStatus(a_frmCap As String)
        v_fappStatus = Nothing
        fAppStatus.Show()
        fAppStatus.Text = a_frmCap

    End Sub

    Private v_fplnLetterLst As frmNORVEVIATaskList_Letter
    ''' <summary>
    ''' This factory and the next three open their windows in Normal state rather than maximized.
    ''' </summary>
    Public Function fplnLetterLst() As frmNORVEVIATaskList_Letter
        If v_fplnLetterLst Is Nothing OrElse v_fplnLetterLst.IsDisposed Then
            v_fplnLetterLst = New frmNORVEVIATaskList_Letter
            v_fplnLetterLst.MdiParent = v_parentForm
            v_fplnLetterLst.WindowState = FormWindowState.Normal
        End If
        Return v_fplnLetterLst
    End Function
    Public Sub showPlanLetter()
        fplnLetterLst.Show()

    End Sub


    Private v_fletterRefLST As frmTaskReferToList
    Public Function fletterRefersLST() As frmTaskReferToList
        If v_fletterRefLST Is Nothing OrElse v_fletterRefLST.IsDisposed Then
            v_fletterRefLST = New frmTaskReferToList
            v_fletterRefLST.MdiParent = v_parentForm
            v_fletterRefLST.WindowState = FormWindowState.Normal
        End If
        Return v_fletterRefLST
    End Function
    ''' <summary>
    ''' loadData runs after Show and DoEvents, so the list appears before its rows are fetched.
    ''' </summary>
    Public Sub showLetterReferList()
        fletterRefersLST.Show()
        Application.DoEvents()
        fletterRefersLST.loadData()

    End Sub
    Private v_fUserSystemTimeUsage As frmNORVEVIAEvalution
    Public Function fUserSystemTimeUsage() As frmNORVEVIAEvalution
        If v_fUserSystemTimeUsage Is Nothing OrElse v_fUserSystemTimeUsage.IsDisposed Then
            v_fUserSystemTimeUsage = New frmNORVEVIAEvalution
            v_fUserSystemTimeUsage.MdiParent = v_parentForm
            v_fUserSystemTimeUsage.WindowState = FormWindowState.Normal
        End If
        Return v_fUserSystemTimeUsage
    End Function
    ''' <summary>
    ''' init runs after the window has painted, as in the other show methods.
    ''' </summary>
    Public Sub showUserSystemTimeUsage()
        fUserSystemTimeUsage.Show()
        Application.DoEvents()
        fUserSystemTimeUsage.init()

    End Sub

    Private v_fplnDelAllSec As frmPlanRemoveAllSecALaw
    Public Function fplnDelAllSec() As frmPlanRemoveAllSecALaw
        If v_fplnDelAllSec Is Nothing OrElse v_fplnDelAllSec.IsDisposed Then
            v_fplnDelAllSec = New frmPlanRemoveAllSecALaw
            v_fplnDelAllSec.MdiParent = v_parentForm
            v_fplnDelAllSec.WindowState = FormWindowState.Normal
        End If
        Return v_fplnDelAllSec
    End Function
    ''' <summary>
    ''' Shows the cached window with no init or load call.
    ''' </summary>
    Public Sub showPlanRemoveAllSecc()
        fplnDelAllSec.Show()

    End Sub
    Private Sub addPermission(ByRef a_frm As Form)
    End Sub

    ''' <summary>
    ''' Sets each law's latest approval date and approving organization in the database reached
    ''' through the Nahad helpers, then its approver caption. Two bulk updates first fill
    ''' APPROVEDATELast and F_CMORGANIZATIONIDApprover from a correlated subquery; when a law has
    ''' several approver rows, SQLite takes the first row the subquery yields. The laws whose joined
    ''' row count is above 1 are then revisited one by one to pick the latest date. Finally
    ''' approverdesc is looked up in cmorganization.
    ''' </summary>
    Public Sub lawApproverAndDateUpdate()
        Dim l_sb As New Text.StringBuilder
        Dim dt As DataTable
        Dim dtApprover As DataTable
        Try
            SQLiteNahadExec("update lwlaw  set APPROVEDATELast=(select ap.APPROVEDATE from lwapprover ap inner join lwphase lp on lp.id=ap.F_LWPHASEID where lp.f_lwlawid=lwlaw.id)", Nothing, "")
            SQLiteNahadExec("update lwlaw  set F_CMORGANIZATIONIDApprover=(select ap.F_CMORGANIZATIONID from lwapprover ap inner join lwphase lp on lp.id=ap.F_LWPHASEID where lp.f_lwlawid=lwlaw.id)", Nothing, "")
            ' The count in "having count(l.id)>1" is taken after the left joins. A law with two
            ' phases or two approver rows qualifies, while a law with a single joined row keeps
            ' the values from the bulk updates.
            dt = getSQLiteNahadDT("select l.id from lwlaw l left join lwphase lp on lp.f_lwlawid=l.id " & _
                                " left join lwapprover ap on ap.F_LWPHASEID=lp.id group by l.id having count(l.id)>1", Nothing, "")
            dtApprover = getSQLiteNahadDT("select l.id,ap.APPROVEDATE,ap.F_CMORGANIZATIONID from lwlaw l" & _
                                " left join lwphase lp on lp.f_lwlawid=l.id" & _
                                " left join lwapprover ap on ap.f_lwphaseid=lp.id" & _
                                " where l.id in " & _
                                " (select l.id from lwlaw l left join lwphase lp on lp.f_lwlawid=l.id " & _
                                " left join lwapprover ap on ap.F_LWPHASEID=lp.id group by l.id having count(l.id)>1 ) ", Nothing, "")


            ' Sorting and RowFilter on the DefaultView stand in for new queries: for each id, the
            ' filter narrows the approver view to that law's rows.
            dt.DefaultView.Sort = "id"
            dtApprover.DefaultView.Sort = "id asc,APPROVEDATE desc"
            l_sb.Clear()
            Dim l_curr As Integer = 0
            Dim l_s As String = ""
            For Each rw As DataRowView In dt.DefaultView
                l_curr = l_curr + 1
                ' The caption is written only when the getter returns a form; with the tab control
                ' visible it returns Nothing and no progress is shown.
                If Not v_parentForm Is Nothing Then
                    v_parentForm.text = "count : " & l_curr.ToString.Trim
                    Application.DoEvents()
                End If
                dtApprover.DefaultView.RowFilter = "id=" & rw("id").ToString.Trim
                Dim l_max As String = ""
                ' A Decimal given Nothing is 0, and it is declared inside the loop, so each law
                ' starts from 0. If no winning row supplies an organization id, 0 is written.
                Dim l_organId As Decimal = Nothing
                For Each rwA As DataRowView In dtApprover.DefaultView
                    ' Dates are compared as strings, so the latest date wins when all dates share
                    ' a fixed layout such as ten-character year/month/day: "1390/05/12" >
                    ' "1389/11/30". A null date becomes an empty string and never beats the
                    ' initial empty l_max. When the winning row has no organization, the beep
                    ' signals it and l_organId keeps its earlier value.
                    If rwA("APPROVEDATE").ToString.Trim > l_max.Trim Then
                        l_max = rwA("APPROVEDATE").ToString.Trim
                        If IsDBNull(rwA("F_CMORGANIZATIONID")) OrElse rwA.Row.IsNull("F_CMORGANIZATIONID") Then
                            Beep()
                        Else
                            Try
                                l_organId = rwA("F_CMORGANIZATIONID")
                            Catch ex As Exception
                                l_organId = Nothing
                                Beep()
                            End Try
                        End If
                    End If
                Next
                ' One update per law is buffered, each ending with ";" and CRLF. With 1200 laws
                ' the buffer is sent at laws 500 and 1000, and the remaining 200 statements go out
                ' after the loop.
                l_s = "update lwlaw set APPROVEDATELast='" & l_max.Trim & "' ,F_CMORGANIZATIONIDApprover=" & l_organId.ToString.Trim & "  where id=" & rw("id").ToString.Trim & " ; " & vbCrLf
                l_sb.Append(l_s)
                If Not v_parentForm Is Nothing Then
                    v_parentForm.text = "count : " & l_curr.ToString.Trim
                    Application.DoEvents()
                End If
                If l_curr Mod 500 = 0 Then
                    SQLiteNahadExec(l_sb.ToString, Nothing, "")
                    l_sb.Clear()
                End If
            Next
            SQLiteNahadExec(l_sb.ToString, Nothing, "")
            ' Runs after all dates and organizations are in place, so approverdesc follows the
            ' final F_CMORGANIZATIONIDApprover; a law with no matching organization gets null from
            ' the subquery.
            SQLiteNahadExec("update lwlaw  set approverdesc=(select caption from cmorganization where cmorganization.id=lwlaw.F_CMORGANIZATIONIDApprover)", Nothing, "")
        Catch ex As Exception
            ' The message shows the unsent buffer. Batches already sent stay applied, since no
            ' transaction is opened here.
            MsgBox(l_sb.ToString & vbCrLf & ex.Message, MsgBoxStyle.Critical, "")
        End Try

    End Sub
    ''' <summary>
    ''' Creates single-column indexes on the target database, table by table, between WaitCursor and
    ''' DefCursor. Each createIndexCust call handles its own failure with a message box, so a
    ''' missing table or an existing index stops only that one index and the list continues. The
    ''' caption is saved here and restored at the end, and each call also restores it itself.
    ''' </summary>
    Public Sub crateIndexOnNewDB()
        Dim ll_cap As String
        WaitCursor(v_parentForm)
        ll_cap = v_parentForm.text
        createIndexCust("lwapprover", "F_LWPHASEID")
        createIndexCust("lwapprover", "F_CMORGANIZATIONID")
        createIndexCust("lwlaw", "ISLAW")
        createIndexCust("lwlaw", "CAPTION")
        createIndexCust("lwlaw", "ISREGULATION")
        createIndexCust("lwlaw", "ISOPINION")
        createIndexCust("lwlaw", "f_lwlawtypeid")
        createIndexCust("lwlaw", "f_lwlawstatusid")
        createIndexCust("lwlaw", "f_lwlawtanghihid")
        createIndexCust("lwlaw", "sno")
        createIndexCust("lwlaw", "APPROVEDATELast")
        createIndexCust("lwlaw", "F_CMORGANIZATIONIDApprover")
        createIndexCust("lwexecutor", "F_CMORGANIZATIONID")
        createIndexCust("lwexecutor", "F_LWLAWID")
        createIndexCust("lwfav", "lwlawids")
        createIndexCust("lwfav", "lwlawsectionids")
        createIndexCust("lwfav", "caption")
        createIndexCust("lwfavitems", "f_lwfavids")
        createIndexCust("lwfavitems", "lwlawids")
        createIndexCust("lwfavitems", "lwlawsectionids")
        createIndexCust("lwlawchange", "F_LWLAWID_EFFECTIVE")
        createIndexCust("lwlawchange", "F_LWPHASEID_EFFECTIVE")
        createIndexCust("lwlawchange", "F_LWLAWID_EFFECTED")
        createIndexCust("lwlawnote", "f_lwlawid")
        createIndexCust("lwlawnote", "f_lwsecid")
        createIndexCust("lwlawnote", "username")
        createIndexCust("lwlawnote", "f_lwlawtanghihid")
        createIndexCust("lwlawnote", "f_lwlawstatusid")
        createIndexCust("lwlawnote", "f_lwlawid_eff")
        createIndexCust("lwlawnote", "f_lwsecid_eff")
        createIndexCust("lwlawplan", "f_lwplanid")
        createIndexCust("lwlawplan", "f_lwlawsecid")
        createIndexCust("lwlawplan", "username")
        createIndexCust("lwlawplan", "planstate")
        createIndexCust("lwlawplan", "recstate")
        createIndexCust("lwlawplan", "sectext")
        createIndexCust("lwlawstatus", "caption")
        createIndexCust("lwlawtanghih", "caption")
        createIndexCust("lwlawstructure", "F_LWLAWID")
        createIndexCust("lwlawstructure", "F_PARENTID")
        createIndexCust("lwlawstructure", "F_BASETABLEID_SECTIONTYPE")
        createIndexCust("lwlawtype", "caption")
        createIndexCust("lwphase", "F_LWLAWID")
        createIndexCust("lwphase", "F_CMORGANIZATIONID")
        createIndexCust("lwsection", "CAPTION")
        createIndexCust("lwsection", "SECTIONTEXT")
        createIndexCust("lwsection", "F_CMBASETABLEID_SECTIONSTATUS")
        createIndexCust("lwsection", "F_LWLAWSTRUCTUREID")
        createIndexCust("lwsection", "TEXTORDER")
        createIndexCust("lwsection", "STATENO")
        createIndexCust("lwsection", "F_LWLAWID")
        createIndexCust("lwsection", "F_LWPHASEID")
        createIndexCust("lwsection", "F_LWLAWCHANGEID")

        createIndexCust("lwsection", "f_lwlawstatusid")
        ' Only this index gets an explicit name; the others get IX_ followed by table and field,
        ' e.g. IX_lwlawISLAW.
        createIndexCust("lwsection", "f_lwlawtanghihid", "IX_SecTngId")
        createIndexCust("lwplan", "caption")
        createIndexCust("lwplan", "planlevel")
        createIndexCust("lwplan", "plantype")
        createIndexCust("lwplan", "f_parentid")
        createIndexCust("lwplan", "hierarchy")
        createIndexCust("lwplan", "lawsecId")
        createIndexCust("lwplan", "ordno")

        createIndexCust("lwsectionchange", "F_LWSECTIONID_EFFECTIVE")
        createIndexCust("lwsectionchange", "F_LWSECTIONLOGID_EFFECTED")
        createIndexCust("lwsectionchange", "F_LWLAWID_EFFECTED")
        createIndexCust("lwsectionchange", "F_LWLAWID_EFFECTIVE")
        createIndexCust("lwsectionchange", "F_LWSECTIONID_EFFECTED")
        createIndexCust("lwsectionchange", "F_LWLAWCHANGEID")
        createIndexCust("lwsectionchange", "F_CMBASETABLEID_SECTIONSTATUS")

        createIndexCust("lwsectionchange", "F_LWLAWCHANGEID_CHANGED")

        createIndexCust("lwsectionlog", "F_LWSECTIONID")
        createIndexCust("lwsectionlog", "F_LWLAWID")
        createIndexCust("lwsectionlog", "F_LWPHASEID")
        createIndexCust("lwsectionlog", "F_LWLAWCHANGEID")
        createIndexCust("lwsectionlog", "F_CMBASETABLEID_SECTIONSTATUS")
        createIndexCust("lwsectiontopic", "F_SECTIONID")
        createIndexCust("lwsectiontopic", "F_SECTIONLOGID")
        createIndexCust("lwsectiontopic", "F_TOPICID")
        createIndexCust("lwsectiontopic", "F_LWLAWID")
        createIndexCust("lwsectiontopic", "F_LWPHASEID")
        createIndexCust("lwtopic", "CAPTION")
        createIndexCust("lwtopic", "F_PARENTID")
        createIndexCust("lwtopic", "HIERARCHY")
        createIndexCust("opopinion", "SUBJECT")
        createIndexCust("opopinion", "F_LWLAWID")
        createIndexCust("opopinion", "OPINIONDATE")
        createIndexCust("opopinion", "F_OPOPINIONGIVERID")
        createIndexCust("opopinion", "F_OPOPINIONGIVERPERSONID")
        createIndexCust("opopinion", "F_PRDOCID")
        createIndexCust("opopiniongiver", "F_BASETABLE_OPINIONREF")
        createIndexCust("opopiniongiver", "CAPTION")
        createIndexCust("opopiniongiver", "F_CMORGANIZATIONID_RESPECTIVE")
        createIndexCust("opopiniongiver", "F_CMBASETABLEID_OPINIONGROUP")
        createIndexCust("opopinionlaw", "F_OPOPINIONID")
        createIndexCust("opopinionlaw", "F_LWLAWID")
        createIndexCust("opopinionlaw", "F_LWSECTIONID")
        createIndexCust("opopinionlaw", "ISRELATED")
        createIndexCust("opopinionlaw", "F_CMBASETABLEID_OPBASEDOCTYPE")
        createIndexCust("opopinionlaw", "F_RULGHANOONID_TMP")
        createIndexCust("prdoc", "DOCTEXT")

        v_parentForm.text = ll_cap
        DefCursor(v_parentForm)


    End Sub

    ''' <summary>
    ''' Builds CREATE INDEX with double-quoted identifiers, so names are taken literally. The index
    ''' name defaults to IX_ followed by the table name as passed and the trimmed field name: lwplan
    ''' and ordno give IX_lwplanordno. There is no IF NOT EXISTS, so running it again reports an
    ''' error for each index. Finally restores the caption when it was read; l_cap stays Nothing if
    ''' reading v_parentForm.text threw.
    ''' </summary>
    Public Sub createIndexCust(a_tblName As String, a_fieldName As String, Optional a_IndexName As String = "")
        Dim l_cap As String = Nothing
        Try
            l_cap = v_parentForm.text
            v_parentForm.text = l_cap & " در حال ايجاد ايندکس روي جدول " & a_tblName.Trim & " فيلد " & a_fieldName.Trim
            Dim l_indName As String
            l_indName = a_IndexName.Trim
            If a_IndexName.Trim.Equals("") Then l_indName = "IX_" & a_tblName & a_fieldName.Trim
            SQLiteExecCust("CREATE INDEX """ & l_indName & """ ON """ & a_tblName.Trim & """ (""" & a_fieldName & """ ASC)", Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "")
        Finally
            If Not l_cap Is Nothing Then v_parentForm.text = l_cap
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same latest-approval logic as lawApproverAndDateUpdate. It works through the Cust
    ''' SQLite helpers, or through getDT and SQLExecCMD when a_isSQLIteDB is False. Progress goes
    ''' into the caption, and a closing message box shows the final caption before the original is
    ''' restored.
    ''' </summary>
    Public Sub lawApproverAndDateUpdateSQLiteCust(a_isSQLIteDB As Boolean)
        Dim l_sb As New Text.StringBuilder
        Dim l_cap As String
        Dim dt As DataTable
        Dim dtApprover As DataTable

        l_cap = v_parentForm.text
        Try


            v_parentForm.text = l_cap & " update 1  start "
            Application.DoEvents()
            If a_isSQLIteDB Then
                SQLiteExecCust("update lwlaw  set APPROVEDATELast=(select ap.APPROVEDATE from lwapprover ap inner join lwphase lp on lp.id=ap.F_LWPHASEID where lp.f_lwlawid=lwlaw.id)", Nothing)
            Else
                ' This branch uses "top 1", so the subquery yields a single row even when a law
                ' has several approvers.
                SQLExecCMD("update lwlaw  set APPROVEDATELast=(select top 1 ap.APPROVEDATE from lwapprover ap inner join lwphase lp on lp.id=ap.F_LWPHASEID where lp.f_lwlawid=lwlaw.id)", "updateNewData.lawApproverAndDateUpdateSQLiteCust.APPROVEDATELast")
            End If
            v_parentForm.text = l_cap & " update 2  start "
            Application.DoEvents()
            If a_isSQLIteDB Then
                SQLiteExecCust("update lwlaw  set F_CMORGANIZATIONIDApprover=(select ap.F_CMORGANIZATIONID from lwapprover ap inner join lwphase lp on lp.id=ap.F_LWPHASEID where lp.f_lwlawid=lwlaw.id)", Nothing)
            Else
                SQLExecCMD("update lwlaw  set F_CMORGANIZATIONIDApprover=(select top 1 ap.F_CMORGANIZATIONID from lwapprover ap inner join lwphase lp on lp.id=ap.F_LWPHASEID where lp.f_lwlawid=lwlaw.id)", "updateNewData.lawApproverAndDateUpdateSQLiteCust.F_CMORGANIZATIONIDApprover")

            End If
            v_parentForm.text = l_cap & " fetch 1  start "
            Application.DoEvents()
            dt = Nothing
            If a_isSQLIteDB Then
                dt = getSQLiteDTCust("select l.id from lwlaw l left join lwphase lp on lp.f_lwlawid=l.id " & _
                                     " left join lwapprover ap on ap.F_LWPHASEID=lp.id group by l.id having count(l.id)>1", Nothing)
            Else
                dt = getDT("select l.id from lwlaw l left join lwphase lp on lp.f_lwlawid=l.id " & _
                                    " left join lwapprover ap on ap.F_LWPHASEID=lp.id group by l.id having count(l.id)>1", "updateNewData.lawApproverAndDateUpdateSQLiteCust.getDTLawWithApprover")
            End If
            v_parentForm.text = l_cap & " fetch 2  start "
            Application.DoEvents()
            dtApprover = Nothing
            If a_isSQLIteDB Then
                dtApprover = getSQLiteDTCust("select l.id,ap.APPROVEDATE,ap.F_CMORGANIZATIONID from lwlaw l" & _
                                    " left join lwphase lp on lp.f_lwlawid=l.id" & _
                                    " left join lwapprover ap on ap.f_lwphaseid=lp.id" & _
                                    " where l.id in " & _
                                    " (select l.id from lwlaw l left join lwphase lp on lp.f_lwlawid=l.id " & _
                                    " left join lwapprover ap on ap.F_LWPHASEID=lp.id group by l.id having count(l.id)>1 ) ", Nothing)
            Else
                dtApprover = getDT("select l.id,ap.APPROVEDATE,ap.F_CMORGANIZATIONID from lwlaw l" & _
                                    " left join lwphase lp on lp.f_lwlawid=l.id" & _
                                    " left join lwapprover ap on ap.f_lwphaseid=lp.id" & _
                                    " where l.id in " & _
                                    " (select l.id from lwlaw l left join lwphase lp on lp.f_lwlawid=l.id " & _
                                    " left join lwapprover ap on ap.F_LWPHASEID=lp.id group by l.id having count(l.id)>1 ) ", "updateNewData.lawApproverAndDateUpdateSQLiteCust.getDTApprover")

            End If
            ' From here on, the latest date and its organization are chosen per law exactly as in
            ' lawApproverAndDateUpdate, comparing dates as strings.
            dt.DefaultView.Sort = "id"
            dtApprover.DefaultView.Sort = "id asc,APPROVEDATE desc"
            l_sb.Clear()
            Dim l_curr As Integer = 0
            Dim l_s As String = ""
            For Each rw As DataRowView In dt.DefaultView
                l_curr = l_curr + 1
                If Not v_parentForm Is Nothing Then
                    v_parentForm.text = "count : " & l_curr.ToString.Trim
                    Application.DoEvents()
                End If
                dtApprover.DefaultView.RowFilter = "id=" & rw("id").ToString.Trim
                Dim l_max As String = ""
                Dim l_organId As Decimal = Nothing
                For Each rwA As DataRowView In dtApprover.DefaultView
                    If rwA("APPROVEDATE").ToString.Trim > l_max.Trim Then
                        l_max = rwA("APPROVEDATE").ToString.Trim
                        If IsDBNull(rwA("F_CMORGANIZATIONID")) OrElse rwA.Row.IsNull("F_CMORGANIZATIONID") Then
                            Beep()
                        Else
                            Try
                                l_organId = rwA("F_CMORGANIZATIONID")
                            Catch ex As Exception
                                l_organId = Nothing
                                Beep()
                            End Try
                        End If
                    End If
                Next
                l_s = "update lwlaw set APPROVEDATELast='" & l_max.Trim & "' ,F_CMORGANIZATIONIDApprover=" & l_organId.ToString.Trim & "  where id=" & rw("id").ToString.Trim & " ; " & vbCrLf
                l_sb.Append(l_s)
                If Not v_parentForm Is Nothing Then
                    v_parentForm.text = "count : " & l_curr.ToString.Trim
                    Application.DoEvents()
                End If
                ' Batches of 500 statements go to whichever helper matches a_isSQLIteDB; nothing
                ' here wraps them in a transaction.
                If l_curr Mod 500 = 0 Then
                    If a_isSQLIteDB Then
                        SQLiteExecCust(l_sb.ToString, Nothing)
                    Else
                        SQLExecCMD(l_sb.ToString, "updateNewData.lawApproverAndDateUpdateSQLiteCust.updateLawDateApprover1")
                    End If
                    l_sb.Clear()
                End If
            Next
            ' The remaining buffer is sent first, so approverdesc below is looked up from the
            ' final organization ids.
            If a_isSQLIteDB Then
                SQLiteExecCust(l_sb.ToString, Nothing)
                SQLiteExecCust("update lwlaw  set approverdesc=(select caption from cmorganization where cmorganization.id=lwlaw.F_CMORGANIZATIONIDApprover)", Nothing)
            Else
                SQLExecCMD(l_sb.ToString, "updateNewData.lawApproverAndDateUpdateSQLiteCust.updateLawDateApprover2")
                SQLExecCMD("update lwlaw  set approverdesc=(select caption from cmorganization where cmorganization.id=lwlaw.F_CMORGANIZATIONIDApprover)", "updateNewData.lawApproverAndDateUpdateSQLiteCust.updateLawApproverDesc")
            End If
            v_parentForm.text = l_cap & " اتمام عمليات بروزرساني تاريخ و مرجع تصويب مصوبات "
            Application.DoEvents()

        Catch ex As Exception
            MsgBox(l_sb.ToString & vbCrLf & ex.Message, MsgBoxStyle.Critical, "")
        End Try
        MsgBox(v_parentForm.text, MsgBoxStyle.Information, "")
        v_parentForm.text = l_cap
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Maps status ids 1 to 16 to color names; any other id, including 0, gets Black from l_ret.
    ''' Several ids share a color: 5, 7 and 9 all give Red.
    ''' </summary>
    Private Function getLawStatusColor(a_statusId As Integer) As String
        Dim l_ret As String = "Black"
        Select Case a_statusId
            Case 1
                Return "Black"
            Case 2
                Return "Green"
            Case 3
                Return "DarkMagenta"
            Case 4
                Return "DarkMagenta"
            Case 5
                Return "Red"
            Case 6
                Return "Green"
            Case 7
                Return "Red"
            Case 8
                Return "Green"
            Case 9
                Return "Red"
            Case 10
                Return "Green"
            Case 11
                Return "GoldenRod"
            Case 12
                Return "Green"
            Case 13
                Return "Green"
            Case 14
                Return "Black"
            Case 15
                Return "DarkMagenta"
            Case 16
                Return "Green"
        End Select
        Return l_ret
    End Function
    ''' <summary>
    ''' Maps status ids 1 to 16 to fixed captions and returns an empty string for any other id.
    ''' redunduntStstusCap uses ids 1 to 11.
    ''' </summary>
    Private Function getLawStatusCaption(a_statusId As Integer) As String
        Dim l_ret As String = ""
        Select Case a_statusId
            Case 1
                Return "معتبر"
            Case 2
                Return "اصلاحي"
            Case 3
                Return "آزمايشي"
            Case 4
                Return "موقت"
            Case 5
                Return "موقوف الاجراء"
            Case 6
                Return "ساختار الحاقي"
            Case 7
                Return "منسوخه"
            Case 8
                Return "نامه اصلاحي"
            Case 9
                Return "بااجرامنتفي مي شود"
            Case 10
                Return "احياء"
            Case 11
                Return "تفسير"
            Case 12
                Return "ساختار جايگزين"
            Case 13
                Return "جايگزين شده"
            Case 14
                Return "تنفيذ"
            Case 15
                Return "تمديد"
            Case 16
                Return "ساختار الحاقي مكرر"
        End Select
        Return l_ret
    End Function

    ''' <summary>
    ''' Replaces the rows of approved in the database behind SQLExec and getSQLDT with the rows of
    ''' approved read through getAndroidDT, ordered by ordno. The delete runs first and outside any
    ''' transaction, so a failure in the read or the insert leaves the target table emptied. dtTo is
    ''' read after the delete, so it supplies the schema for new rows. Rows added with Rows.Add are
    ''' in the Added state, and the adapter Update inserts them.
    ''' </summary>
    Public Sub SQLLite2SQLServer2008()
        Dim dtFrom As DataTable
        Dim dtTo As DataTable
        Dim l_row As DataRow
        Try


            SQLExec("delete from approved")
            dtFrom = getAndroidDT("select * from approved order by ordno")
            dtTo = getSQLDT("select * from approved")
            For Each rw As DataRow In dtFrom.Rows
                l_row = dtTo.NewRow
                ' Only these 21 columns are copied, by name. Any other target column keeps its
                ' DataTable default, and a column missing on either side throws and ends the copy
                ' with the error message.
                l_row("id") = rw("id")
                l_row("title") = rw("title")
                l_row("rowno") = rw("rowno")
                l_row("rulegroup") = rw("rulegroup")
                l_row("rulegrouptitle") = rw("rulegrouptitle")
                l_row("approvaldate") = rw("approvaldate")
                l_row("Body") = rw("Body")
                l_row("appyear") = rw("appyear")
                l_row("executercap") = rw("executercap")
                l_row("executerid") = rw("executerid")
                l_row("topicid") = rw("topicid")
                l_row("topiccap") = rw("topiccap")
                l_row("effectivecap") = rw("effectivecap")
                l_row("effectiveid") = rw("effectiveid")
                l_row("statuscap") = rw("statuscap")
                l_row("statusdate") = rw("statusdate")
                l_row("ISLAW") = rw("ISLAW")
                l_row("ISREGULATION") = rw("ISREGULATION")
                l_row("ISCORRECTIONLETTER") = rw("ISCORRECTIONLETTER")
                l_row("ISOPINION") = rw("ISOPINION")
                l_row("ISCONGRESS") = rw("ISCONGRESS")
                l_row.EndEdit()
                dtTo.Rows.Add(l_row)
            Next
            getSQLDAComplete("select * from approved").Update(dtTo)
            MsgBox("SQLLite2SQLServer2008 success !", MsgBoxStyle.Information)

        Catch ex As Exception
            MsgBox("Error  !!!" & ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub
    ''' <summary>
    ''' AdminStart and AdminStop make the same execRemote call except for the third argument, True
    ''' here and False in AdminStop, and the label string. Errors are only shown in a message box.
    ''' </summary>
    Public Sub AdminStart()
        Try
            Dim l_cUtil As New CUtilRemote
            l_cUtil.execRemote("", True, True, "Admin.Start")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Start Err")

        End Try


    End Sub
    Public Sub AdminStop()
        Try
            Dim l_cUtil As New CUtilRemote
            l_cUtil.execRemote("", True, False, "Admin.Stop")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Stop Err")

        End Try


    End Sub
    ''' <summary>
    ''' Each call opens another instance. vp_ignoreChanged is set to False only after Show, so
    ''' anything Show triggers runs with the form's initial value.
    ''' </summary>
    Public Sub showNORVEVIAEstelamForm()
        Dim l_fNORVEVIAEstelam As New frmNORVEVIAMainEstelam
        l_fNORVEVIAEstelam.MdiParent = v_parentForm
        l_fNORVEVIAEstelam.Show()
        l_fNORVEVIAEstelam.vp_ignoreChanged = False
    End Sub
    ''' <summary>
    ''' A new list window on each call; init runs right after Show, without DoEvents.
    ''' </summary>
    Public Sub showNORVEVIAEstelamList()
        Dim l_frmNORVEVIAEstelamList As New frmNORVEVIAEstelamList
        l_frmNORVEVIAEstelamList.MdiParent = v_parentForm
        l_frmNORVEVIAEstelamList.Show()
        l_frmNORVEVIAEstelamList.init()
    End Sub
    ''' <summary>
    ''' This form and the parliament forms that follow are built new on every call, shown, and
    ''' loaded after DoEvents, so the empty window paints first.
    ''' </summary>
    Public Sub showParlimentMember()
        Dim l_form As New frmNORVEVIAParlimentMember
        l_form.MdiParent = v_parentForm
        l_form.Show()
        Application.DoEvents()
        l_form.loadData()
    End Sub
    Public Sub showParlimentDuration()
        Dim l_form As New frmNORVEVIAParlimentDuration
        l_form.MdiParent = v_parentForm
        l_form.Show()
        Application.DoEvents()
        l_form.loadData()
    End Sub
    Public Sub showParlimentRegion()
        Dim l_form As New frmNORVEVIAParlimentRegion
        l_form.MdiParent = v_parentForm
        l_form.Show()
        Application.DoEvents()
        l_form.loadData()
    End Sub
    Public Sub showParlimentCommission()
        Dim l_form As New frmNORVEVIAParlimentCommission
        l_form.MdiParent = v_parentForm
        l_form.Show()
        Application.DoEvents()
        l_form.loadData()
    End Sub
    Public Sub showParlimentPosition()
        Dim l_form As New frmNORVEVIAPositionsOrg
        l_form.MdiParent = v_parentForm
        l_form.Show()
        Application.DoEvents()
        l_form.loadData()
    End Sub
    ''' <summary>
    ''' A new thesaurus window on each call, initialized after it has painted.
    ''' </summary>
    Public Sub showNORVEVIAThesaurusEX()
        Dim l_frmThesaurus As New frmNORVEVIAThesaurusEx
        l_frmThesaurus.MdiParent = v_parentForm
        l_frmThesaurus.Show()
        Application.DoEvents()
        l_frmThesaurus.init()
    End Sub
    ''' <summary>
    ''' A new window on each call, shown without any load or init call from here.
    ''' </summary>
    Public Sub showNORVEVIAAdminErrorDetection()
        Dim l_frme As New NORVEVIAAdminErrorDetection
        l_frme.MdiParent = v_parentForm
        l_frme.Show()
        Application.DoEvents()

    End Sub
End Class
