' Stand-in for the third-party resize component LarcomAndYoung.Windows.Forms.ReSize, which no
' package registry serves. It holds only the members the program uses: while Enabled, when the host
' container is resized, every child control's bounds and font are scaled by the ratio of the host's
' size to its size when its window was created; PreResize is raised for each control first, so a
' handler can change the new values or skip the control.
Imports System.ComponentModel

Namespace Global.LarcomAndYoung.Windows.Forms

    Public Class ReSize
        Inherits Component

        Public Event PreResize(ControlName As String, ControlType As String, ByRef NewTop As Integer, ByRef NewLeft As Integer, ByRef NewWidth As Integer, ByRef NewHeight As Integer, ByRef NewFontSize As Single, ByRef IgnoreControl As Boolean, CurrentControl As Control)

        Public Property About As Object
        Public Property AutoCenterFormOnLoad As Boolean
        Public Property Enabled As Boolean = True
        Public Property InitialHostContainerWidth As Double
        Public Property InitialHostContainerHeight As Double
        Public Property Tag As Object

        Private mHost As Control
        Private mBaseSize As Size
        ' Bounds and font size of each control at the base size of the host.
        Private ReadOnly mOriginals As New Dictionary(Of Control, Tuple(Of Rectangle, Single))

        Public Sub New(container As IContainer)
            MyBase.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property HostContainer As Control
            Get
                Return mHost
            End Get
            Set(value As Control)
                If mHost IsNot Nothing Then
                    RemoveHandler mHost.HandleCreated, AddressOf Host_HandleCreated
                    RemoveHandler mHost.Resize, AddressOf Host_Resize
                End If
                mHost = value
                mOriginals.Clear()
                If mHost Is Nothing Then Exit Property
                AddHandler mHost.HandleCreated, AddressOf Host_HandleCreated
                AddHandler mHost.Resize, AddressOf Host_Resize
                If mHost.IsHandleCreated Then TakeBase()
            End Set
        End Property

        ''' <summary>Centres the host form on the screen it is on.</summary>
        Public Sub CenterForm()
            Dim frm As Form = TryCast(mHost, Form)
            If frm Is Nothing Then Exit Sub
            Dim area As Rectangle = Screen.FromControl(frm).WorkingArea
            frm.Location = New Point(area.Left + (area.Width - frm.Width) \ 2, area.Top + (area.Height - frm.Height) \ 2)
        End Sub

        Private Sub Host_HandleCreated(sender As Object, e As EventArgs)
            TakeBase()
            If AutoCenterFormOnLoad Then CenterForm()
        End Sub

        Private Sub TakeBase()
            mBaseSize = mHost.ClientSize
            mOriginals.Clear()
            Record(mHost, 1, 1)
        End Sub

        Private Sub Record(parent As Control, sx As Double, sy As Double)
            For Each c As Control In parent.Controls
                If Not mOriginals.ContainsKey(c) Then
                    Dim b As Rectangle = c.Bounds
                    mOriginals(c) = Tuple.Create(New Rectangle(CInt(b.X / sx), CInt(b.Y / sy), CInt(b.Width / sx), CInt(b.Height / sy)), CSng(c.Font.Size / Math.Min(sx, sy)))
                End If
                Record(c, sx, sy)
            Next
        End Sub

        Private Sub Host_Resize(sender As Object, e As EventArgs)
            If Not Enabled OrElse mBaseSize.Width = 0 OrElse mBaseSize.Height = 0 Then Exit Sub
            If mHost.ClientSize.Width = 0 OrElse mHost.ClientSize.Height = 0 Then Exit Sub ' minimised
            Dim sx As Double = mHost.ClientSize.Width / mBaseSize.Width
            Dim sy As Double = mHost.ClientSize.Height / mBaseSize.Height
            Record(mHost, sx, sy)
            ScaleChildren(mHost, sx, sy)
        End Sub

        Private Sub ScaleChildren(parent As Control, sx As Double, sy As Double)
            For Each c As Control In parent.Controls
                Dim o As Tuple(Of Rectangle, Single) = mOriginals(c)
                Dim newTop As Integer = CInt(o.Item1.Y * sy), newLeft As Integer = CInt(o.Item1.X * sx)
                Dim newWidth As Integer = CInt(o.Item1.Width * sx), newHeight As Integer = CInt(o.Item1.Height * sy)
                Dim newFontSize As Single = CSng(o.Item2 * Math.Min(sx, sy))
                Dim ignore As Boolean = False
                RaiseEvent PreResize(c.Name, c.GetType().Name, newTop, newLeft, newWidth, newHeight, newFontSize, ignore, c)
                If Not ignore Then
                    If c.Dock = DockStyle.None Then c.SetBounds(newLeft, newTop, newWidth, newHeight)
                    If newFontSize > 0 AndAlso Math.Abs(c.Font.Size - newFontSize) > 0.01 Then c.Font = New Font(c.Font.FontFamily, newFontSize, c.Font.Style, c.Font.Unit)
                End If
                ScaleChildren(c, sx, sy)
            Next
        End Sub

    End Class

End Namespace
