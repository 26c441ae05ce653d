''' <summary>
''' Form for entering courses and student enrolments. It holds one DataSet of two tables, linked by
''' Classes.ID to "Student Schedule".CourseID.
''' </summary>
Public Class frmSchedInput
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Dim dsSchedule As DataSet


    Private Sub frmSchedInput_Load(ByVal sender As System.Object, ByVal e As EventArgs) Handles MyBase.Load
        ' setup tables in DataSet
        SetupSchedule()


    End Sub

    ''' <summary>
    ''' Builds a new DataSet every time it runs, so any rows or loaded schema are discarded. The two
    ''' table names are the ones every other method looks up.
    ''' </summary>
    Private Sub SetupSchedule()

        ' instantiate objects in header
        Dim tClasses As New DataTable("Classes")
        Dim tStudentSched As New DataTable("Student Schedule")
        ' Upper bound 1 gives two slots, one for each column of the composite key.
        Dim colIDPrimaryKey(1) As DataColumn
        dsSchedule = New DataSet("Course Schedule")

        ' setup <SCHEDULE> element
        ' don't mind if we don't match case
        tClasses.CaseSensitive = False

        ' setup <CLASS> elements
        ' create PK of type Int32 and set all its properties
        Dim colClassID As New DataColumn("ID", Type.GetType("System.Int32"))
        With colClassID
            .ReadOnly = True
            .Unique = True
            ' The seed defaults to 0, so the first course gets ID 0, the next 1, and so on.
            ' Students enrol against these IDs, not against the course Number.
            .AutoIncrement = True
        End With

        ' create rest of cols
        tClasses.Columns.Add(colClassID) ' add PK col to col collection
        tClasses.Columns.Add("Dept", Type.GetType("System.String"))
        tClasses.Columns.Add("Number", Type.GetType("System.String"))
        tClasses.Columns.Add("Days", Type.GetType("System.String"))
        tClasses.Columns.Add("Start Time", Type.GetType("System.DateTime"))
        tClasses.Columns.Add("Length", Type.GetType("System.Double"))
        tClasses.Columns.Add("Units", Type.GetType("System.Decimal"))



        ' add master table to DataSet before we add child tables in order for parent 
        ' table to be first in XSD and therefore appear nested above child elements
        dsSchedule.Tables.Add(tClasses)


        ' setup <Student Schedule> child table within <Schedule>
        ' setup foreign key as not null
        Dim colStudentID As New DataColumn("StudentID", Type.GetType("System.Int32"))
        colStudentID.AllowDBNull = False
        tStudentSched.Columns.Add(colStudentID)

        ' setup linkage column as not null
        Dim colCourseID As New DataColumn("CourseID", Type.GetType("System.Int32"))
        colCourseID.AllowDBNull = False
        tStudentSched.Columns.Add(colCourseID)

        ' add 'child' tables to DataSet
        dsSchedule.Tables.Add(tStudentSched)


        ' establish primary key in <CLASS> element
        dsSchedule.Relations.Add("relCourseStudent", colClassID, colCourseID, _
            True)


        ' define composite PK in <studentID, CourseID> element
        colIDPrimaryKey(0) = colStudentID
        colIDPrimaryKey(1) = colCourseID
        ' The same student in the same course twice raises ConstraintException when the row is
        ' added.
        Dim SchedPK As UniqueConstraint = New UniqueConstraint(colIDPrimaryKey)
        tStudentSched.Constraints.Add(SchedPK)
    End Sub

    ''' <summary>
    ''' Every field is converted before Rows.Add, so a failure leaves the Classes table unchanged.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnAdd.Click

        ' declare variables
        Dim tClasses As DataTable = dsSchedule.Tables("Classes")
        Dim rowNew As DataRow


        ' fill row values with input from textboxes
        rowNew = tClasses.NewRow

        Try
            rowNew("Dept") = txtDepartment.Text
            rowNew("Number") = txtCourseNum.Text
            rowNew("Days") = txtDays.Text
            ' Empty or unparseable text makes these conversions throw InvalidCastException, and no
            ' row is added.
            rowNew("Start Time") = CType(txtTime.Text, DateTime)
            rowNew("Length") = CType(txtLength.Text, Double)
            rowNew("Units") = CType(txtUnits.Text, Double)
        Catch eCast As InvalidCastException
            MsgBox("Unable to add data: " & eCast.Message, , _
                "Error parsing data")
            Exit Sub
        End Try


        ' add values to dataset and copy to master data table (for display)
        tClasses.Rows.Add(rowNew)
        tClasses.AcceptChanges()
        Call displayCourses()
        Call clearInputs()

    End Sub


    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnClear.Click
        clearInputs()
    End Sub

    Private Sub displayCourses()

        Dim displayNames As String = ""
        Dim displayDivider As String = ""
        Dim colCur As DataColumn
        Dim tClasses As DataTable
        Dim rowCur As DataRow
        Dim len As Integer
        lstSched.Items.Clear()

        tClasses = dsSchedule.Tables("Classes")

        ' pass one, add headers
        For Each colCur In tClasses.Columns
            displayNames += colCur.ColumnName & ControlChars.Tab
            ' One dash per header character, so "Dept" is underlined "----".
            For len = 1 To colCur.ColumnName.Length
                displayDivider += "-"
            Next
            displayDivider += ControlChars.Tab
        Next

        ' add values
        lstSched.Items.Add(displayNames)
        lstSched.Items.Add(displayDivider)

        ' make sure to display in order
        For Each rowCur In tClasses.Rows
            displayNames = ""
            For Each colCur In tClasses.Columns
                displayNames += _
                        CType(rowCur(colCur), String) & ControlChars.Tab
            Next
            lstSched.Items.Add(displayNames)
        Next



    End Sub


    Private Sub clearInputs()
        txtDepartment.Clear()
        txtCourseNum.Clear()
        txtDays.Clear()
        txtTime.Clear()
        txtLength.Clear()
        txtUnits.Clear()
    End Sub

    ''' <summary>
    ''' The student and course IDs must be whole numbers, and the course must already exist in
    ''' Classes.
    ''' </summary>
    Private Sub btnAddStudentSched_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnAddStudentSched.Click

        ' add values
        Dim tStudentSched As DataTable = dsSchedule.Tables("Student Schedule")

        ' add new student schedule entry
        Dim rowStudentSchedNew As DataRow = tStudentSched.NewRow
        Try
            rowStudentSchedNew("StudentID") = Integer.Parse(txtStudentID.Text)
            rowStudentSchedNew("CourseID") = Integer.Parse(txtCourseID.Text)
            tStudentSched.Rows.Add(rowStudentSchedNew)
            ' This is reached only if both IDs converted and the constraints accepted the row.
            tStudentSched.AcceptChanges()
        Catch eFormat As FormatException
            MsgBox("Unable to add data: " & eFormat.Message, , _
                   "Error parsing data")
            Exit Sub
        Catch eConstraint As InvalidConstraintException
            MsgBox("Unable to add data because Course ID doesn't exist: " _
                  & eConstraint.Message, , "Data Constraint Violated")
            Exit Sub
        Catch eConstraint As ConstraintException
            MsgBox("This student is already scheduled for this course: " _
                  & eConstraint.Message, , "Data Constraint Violated")
            Exit Sub
        End Try


        ' display changes
        Call displayStudentSchedule()

    End Sub

    Private Sub displayStudentSchedule()
        Dim displayNames As String = ""
        Dim displayDivider As String = ""
        Dim colCur As DataColumn
        Dim tStudentSched As DataTable
        Dim rowCur As DataRow
        Dim len As Integer
        lstStudentSched.Items.Clear()

        tStudentSched = dsSchedule.Tables("Student Schedule")

        ' pass one, add headers
        For Each colCur In tStudentSched.Columns
            displayNames += colCur.ColumnName & ControlChars.Tab
            For len = 1 To colCur.ColumnName.Length
                displayDivider += "-"
            Next
            displayDivider += ControlChars.Tab
        Next

        ' add values
        lstStudentSched.Items.Add(displayNames)
        lstStudentSched.Items.Add(displayDivider)

        ' make sure to display in order
        For Each rowCur In tStudentSched.Rows
            displayNames = ""
            For Each colCur In tStudentSched.Columns
                displayNames += _
                        CType(rowCur(colCur), String) & ControlChars.Tab _
                        & ControlChars.Tab
            Next
            lstStudentSched.Items.Add(displayNames)
        Next


    End Sub


    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnSave.Click

        ' save xml data from within the current directory to one above it
        dsSchedule.WriteXml("..\CourseSchedule.xml")
        ' The schema is saved alongside the data so Load Schema can rebuild the tables, keys and
        ' relation.
        dsSchedule.WriteXmlSchema("..\CourseSchedule.xsd")
    End Sub


    Private Sub btnLoadData_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLoadData.Click
        ' clear current dataset
        dsSchedule.Clear()

        ' reload data from XML
        Try
            Dim settings As New System.Xml.XmlReaderSettings()
            ' A file containing a DTD is rejected instead of processed, and no external resources
            ' are fetched.
            settings.DtdProcessing = System.Xml.DtdProcessing.Prohibit
            settings.XmlResolver = Nothing
            Using reader As System.Xml.XmlReader = System.Xml.XmlReader.Create("..\CourseSchedule.xml", settings)
                dsSchedule.ReadXml(reader)
            End Using
        Catch eFNFExcept As System.IO.FileNotFoundException
            ' The dataset was already cleared, so both lists show empty tables after this message.
            MessageBox.Show("Please Save data first (CourseSchedule.xml file " _
                & "should be in directory above executable's directory)", _
                "File Not Found")
        End Try

        ' display courses and schedules
        displayCourses()
        displayStudentSchedule()
    End Sub

    Private Sub btnLoadSchema_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLoadSchema.Click
        ' clear current dataset
        dsSchedule = New DataSet("Course Schedule")

        ' reload schema from XSD
        Try
            Dim settings As New System.Xml.XmlReaderSettings()
            settings.DtdProcessing = System.Xml.DtdProcessing.Prohibit
            settings.XmlResolver = Nothing
            Using reader As System.Xml.XmlReader = System.Xml.XmlReader.Create("..\CourseSchedule.xsd", settings)
                dsSchedule.ReadXmlSchema(reader)
            End Using
        Catch eFNFExcept As System.IO.FileNotFoundException
            MessageBox.Show("Please Save data first (CourseSchedule.xsd file " _
                & "should be in directory above executable's directory)", _
                "File Not Found")
            ' be sure to reestablish schedule table
            Call SetupSchedule()
        End Try

        ' display courses and schedules
        displayCourses()
        displayStudentSchedule()
    End Sub


End Class
