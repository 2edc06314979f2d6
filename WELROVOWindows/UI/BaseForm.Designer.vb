Namespace UI
Partial Class BaseForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Small (16x16) images in UI.ImageIndexes order; derived designers set its ImageStream.
    ''' </summary>
    Protected Friend WithEvents MainSmallImaList As System.Windows.Forms.ImageList

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.MainSmallImaList = New System.Windows.Forms.ImageList(Me.components)
        '
        'MainSmallImaList
        '
        Me.MainSmallImaList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.MainSmallImaList.ImageSize = New System.Drawing.Size(16, 16)
        Me.MainSmallImaList.TransparentColor = System.Drawing.Color.Transparent
        '
        'BaseForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(292, 273)
        Me.Name = "BaseForm"
    End Sub

End Class
End Namespace
