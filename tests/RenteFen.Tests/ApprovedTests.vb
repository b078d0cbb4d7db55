''' <summary>
''' Approved-law screens, each job started the way frmMain starts it, against the stand-in service
''' (signed in as the sample user norvevia).
''' </summary>
<Xunit.Collection("Core")>
Public Class ApprovedTests
    Implements IClassFixture(Of CoreFixture)

    ''' <summary>Signs in the sample user norvevia, who has plans and groups.</summary>
    Private Shared Sub signIn()
        mdlDB.setCurrUser(New NORVEVIAUserCurr(mdlDB.getDT("select * from NORVEVIAUser where usrname='norvevia'").Rows(0)))
    End Sub

    <Fact>
    Public Sub ApprovedManagement_GoesToTheLawAsked()
        signIn()
        Dim l_frm As New frmNORVEVIAApprovedManagement
        l_frm.Show()
        l_frm.loadData()
        l_frm.gotoLawWithID(2, True)
        Assert.Equal(1002, l_frm.v_lawSNO)
        Assert.Contains("آيين نامه", l_frm.txtApproved.Text)
        l_frm.Close()
    End Sub

End Class
