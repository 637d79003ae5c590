' Stand-in for the ASP.NET mobile controls (System.Web.UI.MobileControls), which Mono's
' System.Web.Mobile.dll does not hold. It has only the types and members that the site's mobile
' pages use, each built on the System.Web.UI.WebControls control that it resembles.

''' <summary>A page of mobile forms.</summary>
Public Class MobilePage
    Inherits Page

    ''' <summary>Sends the browser to Url and ends the response.</summary>
    Public Sub RedirectToMobilePage(ByVal Url As String)
        Response.Redirect(Url, True)
    End Sub
End Class

Public Class Form
    Inherits HtmlControls.HtmlForm
End Class

Public Class Label
    Inherits WebControls.Label
End Class

''' <summary>A block of read-only text.</summary>
Public Class TextView
    Inherits WebControls.Label
End Class

Public Class TextBox
    Inherits WebControls.TextBox
End Class

''' <summary>A button that posts the form.</summary>
Public Class Command
    Inherits Button
End Class

Public Class Image
    Inherits WebControls.Image
End Class

Public Class Panel
    Inherits WebControls.Panel
End Class

''' <summary>
''' A list the user picks from; its items have Text and Value. Each option posts its item's index,
''' which the pages read from the form.
''' </summary>
Public Class SelectionList
    Inherits DropDownList

    Protected Overrides Sub RenderContents(ByVal writer As HtmlTextWriter)
        For n As Integer = 0 To Items.Count - 1
            writer.AddAttribute(HtmlTextWriterAttribute.Value, n.ToString)
            If n = SelectedIndex Then writer.AddAttribute(HtmlTextWriterAttribute.Selected, "selected")
            writer.RenderBeginTag(HtmlTextWriterTag.Option)
            writer.WriteEncodedText(Items(n).Text)
            writer.RenderEndTag()
        Next
    End Sub
End Class

''' <summary>A link on a line of its own.</summary>
Public Class Link
    Inherits HyperLink

    Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
        MyBase.Render(writer)
        writer.WriteBreak()
    End Sub

    Private m_Font As FontInfo

    Public Shadows ReadOnly Property Font As FontInfo
        Get
            If m_Font Is Nothing Then m_Font = New FontInfo(MyBase.Font)
            Return m_Font
        End Get
    End Property
End Class

Public Enum FontSize
    NotSet
    Normal
    Small
    Large
End Enum

''' <summary>A mobile control's font: its Size sets the size of the web control's font.</summary>
Public Class FontInfo
    Private ReadOnly m_WebFont As WebControls.FontInfo
    Private m_Size As FontSize

    Friend Sub New(ByVal WebFont As WebControls.FontInfo)
        m_WebFont = WebFont
    End Sub

    Public Property Size As FontSize
        Get
            Return m_Size
        End Get
        Set(ByVal Value As FontSize)
            m_Size = Value
            m_WebFont.Size = {FontUnit.Empty, FontUnit.Medium, FontUnit.Small, FontUnit.Large}(Value)
        End Set
    End Property
End Class
