<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUShaped
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tlpShape = New System.Windows.Forms.TableLayoutPanel()
        Me.tbLengthA = New System.Windows.Forms.TextBox() With {.Name = "tbLengthA", .Text = "0"}
        Me.tbWidthB = New System.Windows.Forms.TextBox() With {.Name = "tbWidthB", .Text = "0"}
        Me.tbStoriesA = New System.Windows.Forms.TextBox() With {.Name = "tbStoriesA", .Text = "0"}
        Me.tbDescriptionA = New System.Windows.Forms.TextBox() With {.Name = "tbDescriptionA", .Width = 200}
        Me.lbLengthMiddle = New System.Windows.Forms.Label() With {.Name = "lbLengthMiddle", .Text = "0", .AutoSize = True}
        Me.tbWidthC = New System.Windows.Forms.TextBox() With {.Name = "tbWidthC", .Text = "0"}
        Me.tbStoriesB = New System.Windows.Forms.TextBox() With {.Name = "tbStoriesB", .Text = "0"}
        Me.tbDescriptionB = New System.Windows.Forms.TextBox() With {.Name = "tbDescriptionB", .Width = 200}
        Me.tbLengthD = New System.Windows.Forms.TextBox() With {.Name = "tbLengthD", .Text = "0"}
        Me.tbWidthD = New System.Windows.Forms.TextBox() With {.Name = "tbWidthD", .Text = "0"}
        Me.tbStoriesC = New System.Windows.Forms.TextBox() With {.Name = "tbStoriesC", .Text = "0"}
        Me.tbDescriptionC = New System.Windows.Forms.TextBox() With {.Name = "tbDescriptionC", .Width = 200}
        Me.tbInnerLength = New System.Windows.Forms.TextBox() With {.Name = "tbInnerLength", .Text = "0"}
        Me.tbInnerWidth = New System.Windows.Forms.TextBox() With {.Name = "tbInnerWidth", .Text = "0"}
        Me.tbInnerStories = New System.Windows.Forms.TextBox() With {.Name = "tbInnerStories", .Text = "0"}
        Me.tbLengthB = New System.Windows.Forms.TextBox() With {.Name = "tbLengthB", .Text = "0"}
        Me.tbLengthC = New System.Windows.Forms.TextBox() With {.Name = "tbLengthC", .Text = "0"}
        Me.tbWidthA = New System.Windows.Forms.TextBox() With {.Name = "tbWidthA", .Text = "0"}
        Me.lbCheck = New System.Windows.Forms.Label() With {.Name = "lbCheck", .ForeColor = System.Drawing.Color.Red, .AutoSize = True}
        Me.Label1 = New System.Windows.Forms.Label() With {.Name = "Label1", .Text = "Total Square Footage", .AutoSize = True}
        Me.lbTotalSqFt = New System.Windows.Forms.Label() With {.Name = "lbTotalSqFt", .Text = "0", .AutoSize = True}
        Me.btSave = New System.Windows.Forms.Button() With {.Name = "btSave", .Text = "Save", .Visible = False}
        Me.btClose = New System.Windows.Forms.Button() With {.Name = "btClose", .Text = "Close (No Save)", .Width = 100}
        Me.tlpShape.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpShape: one row per element; columns Length, Width, Stories, Description
        '
        Me.tlpShape.AutoSize = True
        Me.tlpShape.ColumnCount = 5
        Me.tlpShape.RowCount = 8
        Me.tlpShape.Location = New System.Drawing.Point(12, 12)
        Me.tlpShape.Name = "tlpShape"
        Me.tlpShape.Padding = New System.Windows.Forms.Padding(3)
        Me.tlpShape.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Length", .AutoSize = True}, 1, 0)
        Me.tlpShape.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Width", .AutoSize = True}, 2, 0)
        Me.tlpShape.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Stories", .AutoSize = True}, 3, 0)
        Me.tlpShape.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Description", .AutoSize = True}, 4, 0)
        Me.tlpShape.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Left Element :", .AutoSize = True}, 0, 1)
        Me.tlpShape.Controls.Add(Me.tbLengthA, 1, 1)
        Me.tlpShape.Controls.Add(Me.tbWidthB, 2, 1)
        Me.tlpShape.Controls.Add(Me.tbStoriesA, 3, 1)
        Me.tlpShape.Controls.Add(Me.tbDescriptionA, 4, 1)
        Me.tlpShape.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Middle Element :", .AutoSize = True}, 0, 2)
        Me.tlpShape.Controls.Add(Me.lbLengthMiddle, 1, 2)
        Me.tlpShape.Controls.Add(Me.tbWidthC, 2, 2)
        Me.tlpShape.Controls.Add(Me.tbStoriesB, 3, 2)
        Me.tlpShape.Controls.Add(Me.tbDescriptionB, 4, 2)
        Me.tlpShape.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Right Element :", .AutoSize = True}, 0, 3)
        Me.tlpShape.Controls.Add(Me.tbLengthD, 1, 3)
        Me.tlpShape.Controls.Add(Me.tbWidthD, 2, 3)
        Me.tlpShape.Controls.Add(Me.tbStoriesC, 3, 3)
        Me.tlpShape.Controls.Add(Me.tbDescriptionC, 4, 3)
        Me.tlpShape.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Additional Area (Triangle Shaped) :", .AutoSize = True}, 0, 4)
        Me.tlpShape.Controls.Add(Me.tbInnerLength, 1, 4)
        Me.tlpShape.Controls.Add(Me.tbInnerWidth, 2, 4)
        Me.tlpShape.Controls.Add(Me.tbInnerStories, 3, 4)
        Me.tlpShape.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Inner Length Left / Right :", .AutoSize = True}, 0, 5)
        Me.tlpShape.Controls.Add(Me.tbLengthB, 1, 5)
        Me.tlpShape.Controls.Add(Me.tbLengthC, 2, 5)
        Me.tlpShape.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Total Width :", .AutoSize = True}, 0, 6)
        Me.tlpShape.Controls.Add(Me.tbWidthA, 2, 6)
        Me.tlpShape.Controls.Add(Me.lbCheck, 4, 6)
        Me.tlpShape.Controls.Add(Me.Label1, 0, 7)
        Me.tlpShape.Controls.Add(Me.lbTotalSqFt, 1, 7)
        Me.tlpShape.Controls.Add(Me.btSave, 3, 7)
        Me.tlpShape.Controls.Add(Me.btClose, 4, 7)
        '
        'frmUShaped
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(560, 250)
        Me.Controls.Add(Me.tlpShape)
        Me.Name = "frmUShaped"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Square Foot Calculator"
        Me.tlpShape.ResumeLayout(False)
        Me.tlpShape.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tlpShape As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tbLengthA As System.Windows.Forms.TextBox
    Friend WithEvents tbWidthB As System.Windows.Forms.TextBox
    Friend WithEvents tbStoriesA As System.Windows.Forms.TextBox
    Friend WithEvents tbDescriptionA As System.Windows.Forms.TextBox
    Friend WithEvents lbLengthMiddle As System.Windows.Forms.Label
    Friend WithEvents tbWidthC As System.Windows.Forms.TextBox
    Friend WithEvents tbStoriesB As System.Windows.Forms.TextBox
    Friend WithEvents tbDescriptionB As System.Windows.Forms.TextBox
    Friend WithEvents tbLengthD As System.Windows.Forms.TextBox
    Friend WithEvents tbWidthD As System.Windows.Forms.TextBox
    Friend WithEvents tbStoriesC As System.Windows.Forms.TextBox
    Friend WithEvents tbDescriptionC As System.Windows.Forms.TextBox
    Friend WithEvents tbInnerLength As System.Windows.Forms.TextBox
    Friend WithEvents tbInnerWidth As System.Windows.Forms.TextBox
    Friend WithEvents tbInnerStories As System.Windows.Forms.TextBox
    Friend WithEvents tbLengthB As System.Windows.Forms.TextBox
    Friend WithEvents tbLengthC As System.Windows.Forms.TextBox
    Friend WithEvents tbWidthA As System.Windows.Forms.TextBox
    Friend WithEvents lbCheck As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbTotalSqFt As System.Windows.Forms.Label
    Friend WithEvents btSave As System.Windows.Forms.Button
    Friend WithEvents btClose As System.Windows.Forms.Button
End Class
