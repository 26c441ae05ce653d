''' <summary>
''' Drives frmSchedInput as a user would: fills its text boxes, clicks its buttons, reads its lists
''' and the files it writes one folder above a fresh temporary folder.
''' </summary>
Public Class FormTests
    Implements IDisposable

    Private ReadOnly form As New pp5.frmSchedInput()
    Private ReadOnly oldDirectory As String = Environment.CurrentDirectory
    Private ReadOnly parentDirectory As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())

    Public Sub New()
        ' The folder must exist before it becomes the current directory, because setting the
        ' current directory to a missing folder throws. The form writes its files one level up,
        ' into parentDirectory, which is where SavedFile reads them.
        Directory.CreateDirectory(Path.Combine(parentDirectory, "run"))
        Environment.CurrentDirectory = Path.Combine(parentDirectory, "run")
        ' The form is shown before any test runs, and every test assumes it is already visible.
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Close()
        ' The old directory is restored before the delete, because Windows may refuse to remove a
        ' folder that is still the process's current directory. The recursive delete also removes
        ' any XML and schema files a test saved.
        Environment.CurrentDirectory = oldDirectory
        Directory.Delete(parentDirectory, True)
    End Sub

    Private Sub Fill(ByVal box As String, ByVal text As String)
        ' Only controls placed directly on the form are found by name. An unknown name returns
        ' Nothing, so the assignment throws NullReferenceException.
        form.Controls(box).Text = text
    End Sub

    ' Clicks the button and returns the title of the message box it opened, or Nothing.
    Private Function Click(ByVal button As String) As String
        Dim title As String = Nothing
        ' This timer raises Tick, so it runs on the UI thread. The modal message box that a click
        ' may open pumps messages, so Tick still fires while PerformClick is blocked.
        Dim timer As New Timer()
        timer.Interval = 50
        AddHandler timer.Tick, Sub()
                                   ' ToList copies OpenForms, so closing a box does not change the
                                   ' collection while the loop walks it. Any open form other than
                                   ' the one under test counts as the box. Closing it ends the
                                   ' modal call, and PerformClick then returns.
                                   For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If box IsNot form Then
                                           timer.Stop()
                                           title = box.Text
                                           box.Close()
                                       End If
                                   Next
                               End Sub
        timer.Start()
        CType(form.Controls(button), Button).PerformClick()
        ' When no box opened, the timer is still running here and title is still Nothing. Stopping
        ' and disposing it keeps it from firing during a later click.
        timer.Stop()
        timer.Dispose()
        Return title
    End Function

    Private Function Lines(ByVal list As String) As String()
        ' Every list item must be a String, or Cast throws InvalidCastException.
        Return CType(form.Controls(list), ListBox).Items.Cast(Of String)().ToArray()
    End Function

    Private Function AddCourse(ByVal dept As String) As String
        FillCourse(dept)
        Return Click("btnAdd")
    End Function

    ''' <summary>
    ''' All six boxes get valid values, so a test can spoil exactly one of them afterwards.
    ''' </summary>
    Private Sub FillCourse(ByVal dept As String)
        Fill("txtDepartment", dept)
        Fill("txtCourseNum", "101")
        Fill("txtDays", "MWF")
        Fill("txtTime", "9:00")
        Fill("txtLength", "50")
        Fill("txtUnits", "3")
    End Sub

    Private Function AddStudent(ByVal studentID As String, ByVal courseID As String) As String
        Fill("txtStudentID", studentID)
        Fill("txtCourseID", courseID)
        Return Click("btnAddStudentSched")
    End Function

    Private Function SavedFile(ByVal name As String) As String
        Return File.ReadAllText(Path.Combine(parentDirectory, name))
    End Function

    <Fact>
    Public Sub StartShowsTheFormWithBothTablesSetUp()
        ' This checks that the assembly's entry point is declared on the form class, so the
        ' program starts at this form.
        Assert.Same(GetType(pp5.frmSchedInput), GetType(pp5.frmSchedInput).Assembly.EntryPoint.DeclaringType)
        Assert.True(form.Visible)
        Assert.Equal("Course Schedule Input and Display", form.Text)

        Assert.Null(Click("btnSave"))
        Dim schema As String = SavedFile("CourseSchedule.xsd")
        Assert.Contains("name=""Classes""", schema)
        ' The space in the Student Schedule table name is written with XmlConvert's _x0020_
        ' encoding.
        Assert.Contains("name=""Student_x0020_Schedule""", schema)
        Assert.Contains("<xs:keyref name=""relCourseStudent""", schema)
    End Sub

    <Fact>
    Public Sub AddCourseListsItWithIDsFromZeroAndClearsTheBoxes()
        Assert.Null(AddCourse("CS"))
        Assert.Null(AddCourse("MATH"))

        Dim shown As String() = Lines("lstSched")
        ' There are two header lines plus one line per course: 2 + 2 = 4.
        Assert.Equal(4, shown.Length)
        Assert.StartsWith("ID" & vbTab & "Dept" & vbTab & "Number" & vbTab & "Days" & vbTab & "Start Time", shown(0))
        Assert.StartsWith("--" & vbTab & "----" & vbTab, shown(1))
        Assert.StartsWith("0" & vbTab & "CS" & vbTab & "101" & vbTab & "MWF" & vbTab, shown(2))
        ' The line ends with Length 50 and Units 3, each followed by a tab.
        Assert.EndsWith(vbTab & "50" & vbTab & "3" & vbTab, shown(2))
        Assert.StartsWith("1" & vbTab & "MATH" & vbTab, shown(3))
        Assert.Equal("", form.Controls("txtDepartment").Text)
    End Sub

    <Fact>
    Public Sub AddCourseRejectsBadStartTimeLengthOrUnits()
        Assert.Null(AddCourse("CS"))
        ' Start Time left empty, Length and Units unparseable.
        For Each bad As String() In {({"txtTime", ""}), ({"txtLength", "abc"}), ({"txtUnits", "3 units"})}
            FillCourse("MATH")
            Fill(bad(0), bad(1))
            Assert.Equal("Error parsing data", Click("btnAdd"))
            ' There are still 3 lines, the two headers plus CS. The department box keeps MATH, so
            ' a failed add leaves the boxes filled.
            Assert.Equal(3, Lines("lstSched").Length)
            Assert.Equal("MATH", form.Controls("txtDepartment").Text)
        Next
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheSixCourseBoxes()
        Dim boxes As String() = {"txtDepartment", "txtCourseNum", "txtDays", "txtTime", "txtLength", "txtUnits"}
        For Each box As String In boxes
            Fill(box, "x")
        Next
        Assert.Null(Click("btnClear"))
        For Each box As String In boxes
            Assert.Equal("", form.Controls(box).Text)
        Next
    End Sub

    <Fact>
    Public Sub AddStudentListsTheEnrolment()
        AddCourse("CS")
        Assert.Null(AddStudent("7", "0"))

        Dim shown As String() = Lines("lstStudentSched")
        Assert.Equal(3, shown.Length)
        Assert.Equal("StudentID" & vbTab & "CourseID" & vbTab, shown(0))
        ' Each value in the line is followed by two tabs.
        Assert.Equal("7" & vbTab & vbTab & "0" & vbTab & vbTab, shown(2))
    End Sub

    <Fact>
    Public Sub AddStudentRejectsBadIDUnknownCourseAndDuplicate()
        AddCourse("CS")
        AddStudent("7", "0")

        Assert.Equal("Error parsing data", AddStudent("seven", "0"))
        ' Course 5 does not exist, so the enrolment breaks the relation to Classes.
        Assert.Equal("Data Constraint Violated", AddStudent("8", "5"))
        ' Enrolling the same student in the same course a second time is also refused.
        Assert.Equal("Data Constraint Violated", AddStudent("7", "0"))
        Assert.Equal(3, Lines("lstStudentSched").Length)
    End Sub

    <Fact>
    Public Sub SaveWritesTheRowsAsXml()
        AddCourse("CS")
        AddStudent("7", "0")
        Assert.Null(Click("btnSave"))

        Dim data As String = SavedFile("CourseSchedule.xml")
        Assert.Contains("<ID>0</ID>", data)
        Assert.Contains("<Dept>CS</Dept>", data)
        Assert.Contains("<StudentID>7</StudentID>", data)
        Assert.Contains("<CourseID>0</CourseID>", data)
    End Sub

    <Fact>
    Public Sub LoadDataBringsBackTheSavedRows()
        AddCourse("CS")
        AddStudent("7", "0")
        Click("btnSave")
        AddCourse("MATH")
        ' This course and student are added after the save, so loading must discard them.
        AddStudent("8", "1")

        Assert.Null(Click("btnLoadData"))
        Assert.Equal(3, Lines("lstSched").Length)
        Assert.StartsWith("0" & vbTab & "CS" & vbTab, Lines("lstSched")(2))
        Assert.Equal("7" & vbTab & vbTab & "0" & vbTab & vbTab, Lines("lstStudentSched")(2))
        Assert.Equal(3, Lines("lstStudentSched").Length)
    End Sub

    <Fact>
    Public Sub LoadDataWithNoFileSaysSoAndEmptiesTheLists()
        AddCourse("CS")
        ' Nothing was saved in the fresh parent folder. The unsaved CS row is dropped anyway, and
        ' only the headers remain.
        Assert.Equal("File Not Found", Click("btnLoadData"))
        Assert.Equal(2, Lines("lstSched").Length)
        Assert.Equal(2, Lines("lstStudentSched").Length)
    End Sub

    <Fact>
    Public Sub LoadSchemaBringsBackEmptyTablesThatStillCheckTheCourse()
        AddCourse("CS")
        AddStudent("7", "0")
        Click("btnSave")

        Assert.Null(Click("btnLoadSchema"))
        Assert.Equal(2, Lines("lstSched").Length)
        Assert.Equal(2, Lines("lstStudentSched").Length)
        ' Loading the schema empties the tables but keeps the course relation, so course 0 is now
        ' unknown.
        Assert.Equal("Data Constraint Violated", AddStudent("7", "0"))
        Assert.Null(AddCourse("CS"))
        ' This succeeds because the re-added CS course is given ID 0 again.
        Assert.Null(AddStudent("7", "0"))
        Assert.Equal(3, Lines("lstStudentSched").Length)
    End Sub

    <Fact>
    Public Sub LoadSchemaWithNoFileSaysSoAndSetsTheTablesUpAgain()
        AddCourse("CS")
        Assert.Equal("File Not Found", Click("btnLoadSchema"))
        Assert.Equal(2, Lines("lstSched").Length)
        Assert.Null(AddCourse("MATH"))
        ' After the failed load, the IDs start again from zero.
        Assert.StartsWith("0" & vbTab & "MATH" & vbTab, Lines("lstSched")(2))
    End Sub

End Class
