' Stand-in for Awesomium.Windows.Forms, part of the Awesomium web renderer, which is not rebuilt
' here. WebControl loads a page over HTTP and shows its title (or the error of a failed load) and
' its links; it renders nothing else.
Imports System.ComponentModel
Imports System.Net
Imports System.Text.RegularExpressions
Imports Awesomium.Core

Namespace Awesomium.Windows.Forms
    Public Class WebControl
        Inherits Control

        ''' <summary>A load starts.</summary>
        Public Event LoadingFrame As EventHandler(Of LoadingFrameEventArgs)
        ''' <summary>A load ends, also when it fails; not when it is stopped.</summary>
        Public Event DocumentReady As EventHandler(Of DocumentReadyEventArgs)
        ''' <summary>A link with target="_blank" is clicked.</summary>
        Public Event ShowCreatedWebView As EventHandler(Of ShowCreatedWebViewEventArgs)

        Private ReadOnly History As New List(Of Uri)
        Private Place As Integer = -1
        Private WithEvents Client As WebClient
        Private ReadOnly Page As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True,
            .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .BackColor = Color.White}

        Public Sub New(container As IContainer)
            container.Add(Me)
            Controls.Add(Page)
        End Sub

        ''' <summary>The page's title, else its address.</summary>
        Public ReadOnly Property Title As String

        ''' <summary>The address shown; setting it loads that address.</summary>
        Public Property Source As Uri
            Get
                Return If(Place < 0, Nothing, History(Place))
            End Get
            Set(value As Uri)
                History.RemoveRange(Place + 1, History.Count - Place - 1)
                History.Add(value)
                Place = History.Count - 1
                LoadSource()
            End Set
        End Property

        Public Sub GoBack()
            If Place > 0 Then
                Place -= 1
                LoadSource()
            End If
        End Sub

        Public Sub GoForward()
            If Place < History.Count - 1 Then
                Place += 1
                LoadSource()
            End If
        End Sub

        ''' <summary>Loads the current address again.</summary>
        Public Shadows Sub Refresh()
            If Place >= 0 Then LoadSource()
        End Sub

        Public Sub [Stop]()
            If Client IsNot Nothing Then Client.CancelAsync()
        End Sub

        Private Sub LoadSource()
            [Stop]()
            Client = New WebClient()
            RaiseEvent LoadingFrame(Me, New LoadingFrameEventArgs())
            Client.DownloadStringAsync(Source)
        End Sub

        Private Sub Client_DownloadStringCompleted(sender As Object, e As DownloadStringCompletedEventArgs) Handles Client.DownloadStringCompleted
            If e.Cancelled Then Return
            ' Controls taken out of a parent are not disposed of with it, so the last page's go here.
            For Each shown In Page.Controls.Cast(Of Control)().ToArray()
                shown.Dispose()
            Next
            _Title = Source.ToString()
            If e.Error IsNot Nothing Then
                Page.Controls.Add(New Label With {.Text = e.Error.Message, .AutoSize = True})
            Else
                Dim found = Regex.Match(e.Result, "<title[^>]*>(.*?)</title>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                If found.Success Then _Title = WebUtility.HtmlDecode(found.Groups(1).Value.Trim())
                Page.Controls.Add(New Label With {.Text = Title, .AutoSize = True, .Font = New Font(Font, FontStyle.Bold)})
                For Each anchor As Match In Regex.Matches(e.Result, "<a\s([^>]*)>(.*?)</a>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                    ShowLink(anchor.Groups(1).Value, anchor.Groups(2).Value)
                Next
            End If
            RaiseEvent DocumentReady(Me, New DocumentReadyEventArgs())
        End Sub

        Private Sub ShowLink(attributes As String, content As String)
            Dim href = Regex.Match(attributes, "href\s*=\s*[""']([^""']*)[""']", RegexOptions.IgnoreCase)
            If Not href.Success Then Return
            Dim target As New Uri(Source, WebUtility.HtmlDecode(href.Groups(1).Value))
            Dim newWindow = Regex.IsMatch(attributes, "target\s*=\s*[""']?_blank", RegexOptions.IgnoreCase)
            Dim text = WebUtility.HtmlDecode(Regex.Replace(content, "<[^>]*>", "").Trim())
            Dim link As New LinkLabel With {.Text = If(text = "", target.ToString(), text), .AutoSize = True}
            AddHandler link.LinkClicked, Sub() Follow(target, newWindow)
            Page.Controls.Add(link)
        End Sub

        Private Sub Follow(target As Uri, newWindow As Boolean)
            If newWindow Then
                RaiseEvent ShowCreatedWebView(Me, New ShowCreatedWebViewEventArgs(target))
            Else
                Source = target
            End If
        End Sub
    End Class

    ''' <summary>The address box of a toolbar, tied to a WebControl.</summary>
    Public Class ToolStripAddressBox
        Inherits ToolStripTextBox

        Public Property URL As Uri
        Public Property WebControl As WebControl

        ' Mono gives a tool strip text box a preferred width of 0, lays it out by that, and does not
        ' lay the strip out again when its size is set: the address box keeps the width set.
        Public Sub New()
            AutoSize = False
        End Sub

        Public Overrides Function GetPreferredSize(constrainingSize As Size) As Size
            Return New Size(Width, MyBase.GetPreferredSize(constrainingSize).Height)
        End Function

        Public Overrides Property Size As Size
            Get
                Return MyBase.Size
            End Get
            Set(value As Size)
                MyBase.Size = value
                If Owner IsNot Nothing Then Owner.PerformLayout()
            End Set
        End Property
    End Class
End Namespace
