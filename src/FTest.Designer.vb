<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FTest
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnNeworAdds = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'btnNeworAdds
        '
        Me.btnNeworAdds.Location = New System.Drawing.Point(446, 268)
        Me.btnNeworAdds.Name = "btnNeworAdds"
        Me.btnNeworAdds.Size = New System.Drawing.Size(96, 30)
        Me.btnNeworAdds.TabIndex = 0
        Me.btnNeworAdds.Text = "New"
        Me.btnNeworAdds.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(9, 12)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(434, 253)
        Me.Panel3.TabIndex = 1
        '
        'FTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(552, 311)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.btnNeworAdds)
        Me.Name = "FTest"
        Me.Text = "Mi imágenes"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnNeworAdds As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel

End Class
