-- The schema of the program's database. The stand-in for the Access engine (stubs/OleDb) runs this
-- script when the database file is missing. 'Select *' results are read by position, so column
-- order matters.

Create Table Purple (TrialStart DateTime, TrialEnd DateTime, Purchased Boolean Default 0);

Create Table Categories (Category Text);

Create Table SubCategories (SubCategory Text, Category Text);

Create Table TaskNames (TaskName Text, Category Text, SubCategory Text);

Create Table TaskDefinition (Task Text, Category Text, SubCategory Text, Days Integer, Hours Integer,
    Minutes Integer, Frequency Text, FrequencyDate DateTime, FrequencyMonthDay Integer, FrequencyDay Text,
    Priority Text);

Create Table TaskExecution (Category Text, SubCategory Text, TaskID Integer Primary Key AutoIncrement,
    Task Text, Frequency Text, FrequencyDate DateTime, FrequencyDay Text, FrequencyMonthDay Integer,
    Priority Text, DateStart DateTime, StartTime DateTime, PauseStart DateTime, DateEnd DateTime,
    EndTime DateTime, PauseTime Text, RunTime Text, Status Text Default 'Idle', TotalTime Text,
    Pauses Integer Default 0, Resumes Integer Default 0, Postpones Integer Default 0,
    PauseSeconds Integer Default 0, PauseMinutes Integer Default 0, PauseHours Integer Default 0,
    PauseDays Integer Default 0);

Create Table Projects (ProjectID Integer Primary Key AutoIncrement, Project Text, Category Text,
    SubCategory Text, ProjectStart DateTime, ProjectDue DateTime, Priority Text, Status Text Default 'Idle',
    DateStart DateTime, TimeStart DateTime, DateOnResume DateTime, TimeOnResume DateTime,
    DateEnd DateTime, TimeEnd DateTime, TotalTime Text, RunSeconds Integer Default 0,
    RunMinutes Integer Default 0, RunHours Integer Default 0);

Create Table ProjectTasks (TaskID Integer Primary Key AutoIncrement, ProjectID Integer, Project Text,
    ProjectTask Text, Category Text, SubCategory Text, Days Integer, Hours Integer, Minutes Integer,
    Status Text Default 'Idle', Priority Text, TaskOrder Integer, Completed Boolean Default 0,
    DateStart DateTime, StartTime DateTime, DateOnResume DateTime, TimeOnResume DateTime,
    PauseStart DateTime, DateEnd DateTime, PauseTime Text, RunTime Text, TotalTime Text,
    TotalTimeSeconds Integer Default 0, TotalTimeMinutes Integer Default 0,
    TotalTimeHours Integer Default 0, TotalTimeDays Integer Default 0,
    PauseSeconds Integer Default 0, PauseMinutes Integer Default 0, PauseHours Integer Default 0,
    PauseDays Integer Default 0);

Create Table ProjectTaskDiary (DiaryID Integer Primary Key AutoIncrement, ProjectID Integer,
    TaskID Integer, ProjectTask Text, DiaryItem Text);

Create Table ProjectTaskLists (ListID Integer Primary Key AutoIncrement, ProjectID Integer,
    TaskID Integer, ProjectTask Text, ListItem Text);

Create Table Excuses (ExcuseID Integer Primary Key AutoIncrement, Category Text, SubCategory Text,
    Class Text, ProjectID Integer, TaskID Integer, Task Text, Excuse Text);
