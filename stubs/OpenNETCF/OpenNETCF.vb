' Stand-in for the OpenNETCF Smart Device Framework, which no registry serves for this machine:
' only the members that OLLE uses, with this machine as the device.

Namespace OpenNETCF.Windows.Forms

    ''' <summary>
    ''' A button that paints its own image, text and border in the colours it is given.
    ''' </summary>
    Public Class Button2
        Inherits System.Windows.Forms.Button

        Private pressed As Boolean

        Public Sub New()
            ' Mono never shows what is painted into a button's double buffer.
            SetStyle(ControlStyles.OptimizedDoubleBuffer, False)
        End Sub

        Public Property ActiveBackColor As Color
        Public Property ActiveBorderColor As Color
        Public Property ActiveBackgroundImage As Image
        Public Property BorderColor As Color
        Public Property BorderStyle As BorderStyle = BorderStyle.FixedSingle
        Public Property DisabledBackColor As Color
        Public Property DisabledBorderColor As Color
        Public Property DisabledForeColor As Color

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            pressed = True
            Invalidate()
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            pressed = False
            Invalidate()
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim image As Image = BackgroundImage
            If ImageList IsNot Nothing AndAlso ImageIndex >= 0 AndAlso ImageIndex < ImageList.Images.Count Then image = ImageList.Images(ImageIndex)
            If pressed AndAlso ActiveBackgroundImage IsNot Nothing Then image = ActiveBackgroundImage
            e.Graphics.Clear(If(Not Enabled, DisabledBackColor, If(pressed, ActiveBackColor, BackColor)))
            If image IsNot Nothing Then e.Graphics.DrawImage(image, ClientRectangle)
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, If(Enabled, ForeColor, DisabledForeColor),
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
            If BorderStyle <> BorderStyle.None Then
                Using pen As New Pen(If(Not Enabled, DisabledBorderColor, If(pressed, ActiveBorderColor, BorderColor)), 2)
                    e.Graphics.DrawRectangle(pen, 1, 1, Width - 2, Height - 2)
                End Using
            End If
        End Sub
    End Class

    Public Class SystemInformation2
        ''' <summary>
        ''' The size of this machine's primary screen.
        ''' </summary>
        Public Shared ReadOnly Property PrimaryMonitorSize As Size
            Get
                Return Screen.PrimaryScreen.Bounds.Size
            End Get
        End Property
    End Class

End Namespace

Namespace OpenNETCF.WindowsCE

    Public Class DeviceManagement
        ''' <summary>
        ''' This machine's id, /etc/machine-id, as a GUID that stays the same across runs.
        ''' </summary>
        Public Shared Function GetDeviceGuid() As Guid
            Return New Guid(System.IO.File.ReadAllText("/etc/machine-id").Trim())
        End Function
    End Class

End Namespace
