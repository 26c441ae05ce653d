Partial Class frmSchedInput

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnLoadSchema As System.Windows.Forms.Button
    Friend WithEvents txtDepartment As System.Windows.Forms.TextBox
    Friend WithEvents txtCourseNum As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnLoadData As System.Windows.Forms.Button
    Friend WithEvents txtTime As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDays As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtUnits As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnAddStudentSched As System.Windows.Forms.Button
    Friend WithEvents txtLength As System.Windows.Forms.TextBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents lstStudentSched As System.Windows.Forms.ListBox
    Friend WithEvents lstSched As System.Windows.Forms.ListBox
    Friend WithEvents txtCourseID As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtStudentID As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDepartment = New System.Windows.Forms.TextBox
        Me.txtCourseNum = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtTime = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtDays = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtUnits = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtLength = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnClear = New System.Windows.Forms.Button
        Me.lstSched = New System.Windows.Forms.ListBox
        Me.txtCourseID = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtStudentID = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.lstStudentSched = New System.Windows.Forms.ListBox
        Me.btnAddStudentSched = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnLoadData = New System.Windows.Forms.Button
        Me.btnLoadSchema = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Department Code:"
        '
        'txtDepartment
        '
        Me.txtDepartment.Location = New System.Drawing.Point(128, 8)
        Me.txtDepartment.Name = "txtDepartment"
        Me.txtDepartment.Size = New System.Drawing.Size(32, 20)
        Me.txtDepartment.TabIndex = 1
        Me.txtDepartment.Text = ""
        '
        'txtCourseNum
        '
        Me.txtCourseNum.Location = New System.Drawing.Point(272, 8)
        Me.txtCourseNum.Name = "txtCourseNum"
        Me.txtCourseNum.Size = New System.Drawing.Size(40, 20)
        Me.txtCourseNum.TabIndex = 3
        Me.txtCourseNum.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(176, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 23)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Course Number:"
        '
        'txtTime
        '
        Me.txtTime.Location = New System.Drawing.Point(88, 40)
        Me.txtTime.Name = "txtTime"
        Me.txtTime.Size = New System.Drawing.Size(72, 20)
        Me.txtTime.TabIndex = 7
        Me.txtTime.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(24, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 23)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Start Time:"
        '
        'txtDays
        '
        Me.txtDays.Location = New System.Drawing.Point(368, 8)
        Me.txtDays.Name = "txtDays"
        Me.txtDays.Size = New System.Drawing.Size(80, 20)
        Me.txtDays.TabIndex = 5
        Me.txtDays.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(328, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 23)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Days:"
        '
        'txtUnits
        '
        Me.txtUnits.Location = New System.Drawing.Point(408, 40)
        Me.txtUnits.Name = "txtUnits"
        Me.txtUnits.Size = New System.Drawing.Size(40, 20)
        Me.txtUnits.TabIndex = 11
        Me.txtUnits.Text = ""
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(368, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 23)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Units:"
        '
        'txtLength
        '
        Me.txtLength.Location = New System.Drawing.Point(312, 40)
        Me.txtLength.Name = "txtLength"
        Me.txtLength.Size = New System.Drawing.Size(32, 20)
        Me.txtLength.TabIndex = 9
        Me.txtLength.Text = ""
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(176, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(136, 23)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Course Length in Minutes:"
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(64, 72)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(136, 23)
        Me.btnAdd.TabIndex = 12
        Me.btnAdd.Text = "Add to Master Schedule"
        '
        'btnClear
        '
        Me.btnClear.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClear.Location = New System.Drawing.Point(264, 72)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(104, 23)
        Me.btnClear.TabIndex = 13
        Me.btnClear.Text = "Clear Input Boxes"
        '
        'lstSched
        '
        Me.lstSched.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSched.ItemHeight = 14
        Me.lstSched.Location = New System.Drawing.Point(8, 112)
        Me.lstSched.Name = "lstSched"
        Me.lstSched.Size = New System.Drawing.Size(464, 102)
        Me.lstSched.TabIndex = 14
        '
        'txtCourseID
        '
        Me.txtCourseID.Location = New System.Drawing.Point(192, 232)
        Me.txtCourseID.Name = "txtCourseID"
        Me.txtCourseID.Size = New System.Drawing.Size(40, 20)
        Me.txtCourseID.TabIndex = 18
        Me.txtCourseID.Text = ""
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(128, 240)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 23)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Course ID:"
        '
        'txtStudentID
        '
        Me.txtStudentID.Location = New System.Drawing.Point(80, 232)
        Me.txtStudentID.Name = "txtStudentID"
        Me.txtStudentID.Size = New System.Drawing.Size(32, 20)
        Me.txtStudentID.TabIndex = 16
        Me.txtStudentID.Text = ""
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 240)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 23)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Student ID:"
        '
        'lstStudentSched
        '
        Me.lstStudentSched.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstStudentSched.ItemHeight = 14
        Me.lstStudentSched.Location = New System.Drawing.Point(8, 264)
        Me.lstStudentSched.Name = "lstStudentSched"
        Me.lstStudentSched.Size = New System.Drawing.Size(464, 74)
        Me.lstStudentSched.TabIndex = 20
        '
        'btnAddStudentSched
        '
        Me.btnAddStudentSched.Location = New System.Drawing.Point(256, 232)
        Me.btnAddStudentSched.Name = "btnAddStudentSched"
        Me.btnAddStudentSched.Size = New System.Drawing.Size(144, 23)
        Me.btnAddStudentSched.TabIndex = 19
        Me.btnAddStudentSched.Text = "Add to Student Schedule"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(488, 112)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(136, 23)
        Me.btnSave.TabIndex = 21
        Me.btnSave.Text = "Save as XML"
        '
        'btnLoadData
        '
        Me.btnLoadData.Location = New System.Drawing.Point(488, 192)
        Me.btnLoadData.Name = "btnLoadData"
        Me.btnLoadData.Size = New System.Drawing.Size(136, 23)
        Me.btnLoadData.TabIndex = 22
        Me.btnLoadData.Text = "Load Data from XML"
        '
        'btnLoadSchema
        '
        Me.btnLoadSchema.Location = New System.Drawing.Point(488, 160)
        Me.btnLoadSchema.Name = "btnLoadSchema"
        Me.btnLoadSchema.Size = New System.Drawing.Size(136, 23)
        Me.btnLoadSchema.TabIndex = 23
        Me.btnLoadSchema.Text = "Load Schema from XML"
        '
        'frmSchedInput
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(632, 350)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnLoadSchema, Me.btnLoadData, Me.btnSave, Me.btnAddStudentSched, Me.lstStudentSched, Me.txtCourseID, Me.Label7, Me.txtStudentID, Me.Label8, Me.lstSched, Me.btnClear, Me.btnAdd, Me.txtUnits, Me.Label5, Me.txtLength, Me.Label6, Me.txtTime, Me.Label3, Me.txtDays, Me.Label4, Me.txtCourseNum, Me.Label2, Me.txtDepartment, Me.Label1})
        Me.Name = "frmSchedInput"
        Me.Text = "Course Schedule Input and Display"
        Me.ResumeLayout(False)

    End Sub

End Class
