Imports System.IO
Imports Xunit
Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' The address jobs over Outlook (the stand-in session, filled here) on a fresh stand-in database.
''' </summary>
Public Class AdrJobsTests
    Inherits FreshDatabaseTest

    Public Sub New()
        MyBase.New("obnezo-adrjobs-")
    End Sub

    Private Shared Function Folder(kind As Outlook.OlDefaultFolders) As Outlook.MAPIFolder
        Return New Outlook.ApplicationClass().Session.GetDefaultFolder(kind)
    End Function

    <Fact>
    Public Sub OutlookImport_OfTheAddressJournal_AssignsTheMailsOfItsAddress()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, NAME, EMAIL) VALUES (N'HUBER', N'Huber', N'huber@wald.de')")
        Dim subject As String = "Holzliste " & Guid.NewGuid.ToString("N")
        Dim inbox = CType(Folder(Outlook.OlDefaultFolders.olFolderInbox).Items, Outlook.ItemsClass)
        Dim mine As New Outlook.MailItemClass With {.Subject = subject, .Body = "Die Liste anbei.", .SenderName = "Huber",
            .SenderEmailAddress = "huber@wald.de", .To = "buero@obnezo.de", .ReceivedTime = Now.AddHours(-1)}
        inbox.Add(mine)
        inbox.Add(New Outlook.MailItemClass With {.Subject = "Werbung", .SenderEmailAddress = "info@shop.de",
            .To = "buero@obnezo.de", .ReceivedTime = Now.AddHours(-2)})

        ' As the journal tab's import item opens it; the user picks the inbox and imports the ticked mails.
        Dim failure As Exception = Nothing
        Using f As New CalneRio.F_OutlookImport()
            AddHandler f.Shown, Sub() f.BeginInvoke(New Action(
                Sub()
                    Try
                        Dim tl = CType(f.Controls.Find("tlOutlook", True).Single(), DevExpress.XtraTreeList.TreeList)
                        tl.FocusedNode = tl.FindNodes(Function(n) "INBOX".Equals(n.Tag)).Single()
                        ' "Without address check" off: the mails of the address's mail address are ticked.
                        Dim ucc = f.Controls.Find("uccOhnePrufung", True).Single()
                        CType(ucc.Controls.Find("cbValue", True).Single(), Windows.Forms.CheckBox).Checked = False
                        Dim bbiImport = GetType(CalneRio.F_OutlookImport).GetProperty("bbiImport", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f)
                        CType(bbiImport, DevExpress.XtraBars.BarButtonItem).PerformClick()
                    Catch ex As Exception
                        failure = ex
                    End Try
                    f.Close()
                End Sub))
            Dim userBefore As Integer = LanviVo.C_SharedData.ID_User
            LanviVo.C_SharedData.ID_User = 1 ' as the login sets it
            Try
                f.Run("1")
            Finally
                LanviVo.C_SharedData.ID_User = userBefore
            End Try
        End Using
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)

        Dim t = DorlaVex.C_Data.Table("SELECT ID_ADR, BETREFF, NOTIZ, ENTRY_ID FROM ADR_JOURNAL")
        Assert.Equal(1, t.Rows.Count)
        Assert.Equal(1, CInt(t.Rows(0)("ID_ADR")))
        Assert.Equal(subject, t.Rows(0)("BETREFF").ToString)
        Assert.Equal("Die Liste anbei.", t.Rows(0)("NOTIZ").ToString)
        Assert.Equal(mine.EntryID, t.Rows(0)("ENTRY_ID").ToString)
    End Sub

End Class
