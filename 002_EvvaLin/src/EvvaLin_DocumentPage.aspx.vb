Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Text

''' <summary>
''' Sends a stored document's bytes to the client as a file download. The document is chosen by the
''' DocumentID session value.
''' </summary>
Public Class DocumentPage
    Inherits System.Web.UI.MobileControls.MobilePage

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub
    Protected WithEvents lblStatus As System.Web.UI.MobileControls.Label
    Protected WithEvents Form1 As System.Web.UI.MobileControls.Form

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

#End Region

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Buffering holds the body back so the content type and disposition headers can still be
        ' set before the bytes are written.
        Response.Buffer = True

        Dim db As MySqlConnection
        Dim RS As MySqlDataReader
        If System.Web.HttpContext.Current.Session("LoggedIN") = "True" Then
            db = New MySqlConnection(System.Web.HttpContext.Current.Session("ConnString"))
            db.Open()
            Session("MSG") = ""
        Else
            System.Web.HttpContext.Current.Session("State") = 0
            RedirectToMobilePage("/EvvaLin/Mobile/Default.aspx")
        End If

        ' Both statements after Then belong to the If, so the connection is closed before the
        ' redirect.
        If Session("DocumentID") = 0 Then db.Close() : RedirectToMobilePage("/EvvaLin/Mobile/main.aspx")

        RS = ExecuteSQLRR("Select data,length(data),FileName from documents where documentid=" & Val(Session("DocumentID")), db)
        If RS.Read Then
            Dim Data() As Byte
            ' The array is sized from length(data), with upper bound n-1 for n bytes. For example,
            ' 2048 bytes gives ReDim Data(2047), and a length of 0 gives an empty array.
            ReDim Data(RS.GetInt32(1) - 1)
            RS.GetBytes(0, 0, Data, 0, Data.Length)

            ' The stored file name chooses the MIME type and is also the suggested save name in
            ' the attachment header.
            Response.ContentType = GetMIMEType(RS.GetString(2))
            Response.AddHeader("content-disposition", "attachment; filename=" & RS.GetString(2))
            Response.BinaryWrite(Data)
        End If
        RS.Close()

        db.Close()
    End Sub

End Class
