Namespace Global
    ''' <summary>
    ''' Sub-paths of the files that App.StartupApplication puts in place on start-up. Each *_DEST_*
    ''' path is appended to the ApplicationData folder (the _PD_ pair and PROGRAM_DATA_SUBPATH to
    ''' CommonApplicationData), each *_SOURCE_* path to the program folder, where the seed ships
    ''' (copy items in StudyMinder4.vbproj). The user database is the seed studyminder_data.sdf that
    ''' the connection string names in DataDirectory; the other databases are opened by no code and
    ''' ship as empty files in Seeds.
    ''' </summary>
    Friend Module ApplicationPathManager
        Friend Const USER_DATA_DB_DEST_SUBPATH As String = "\QuadeVik\StudyMinder4\studyminder_data.sdf"
        Friend Const USER_DATA_DB_SOURCE_SUBPATH As String = "\studyminder_data.sdf"
        Friend Const SYLLABUS_DEST_SUBPATH_DEPRECATED As String = "\QuadeVik\StudyMinder4\syllabus.sdf"
        Friend Const SYLLABUS_SOURCE_SUBPATH As String = "\Seeds\syllabus.sdf"
        Friend Const SUBJECT_DEST_SUBPATH As String = "\QuadeVik\StudyMinder4\subject.sdf"
        Friend Const SUBJECT_SOURCE_SUBPATH As String = "\Seeds\subject.sdf"
        Friend Const CONSTANT_DATA_DB_DEST_SUBPATH As String = "\QuadeVik\StudyMinder4\constant_data.sdf"
        Friend Const CONSTANT_DATA_DB_SOURCE_SUBPATH As String = "\Seeds\constant_data.sdf"
        Friend Const NBME_DEST_SUBPATH As String = "\QuadeVik\StudyMinder4\nbme.sdf"
        Friend Const NBME_SOURCE_SUBPATH As String = "\Seeds\nbme.sdf"
        Friend Const NBME_SCORES_DEST_SUBPATH As String = "\QuadeVik\StudyMinder4\nbme_scores.sdf"
        Friend Const NBME_SCORES_SOURCE_SUBPATH As String = "\Seeds\nbme_scores.sdf"
        Friend Const ROOT_CATS_DEST_SUBPATH As String = "\QuadeVik\StudyMinder4\root_categories.sdf"
        Friend Const ROOT_CATS_SOURCE_SUBPATH As String = "\Seeds\root_categories.sdf"
        Friend Const ADDITIONAL_DB_DEST_SUBPATH As String = "\QuadeVik\StudyMinder4\additional.sdf"
        Friend Const ADDITIONAL_DB_SOURCE_SUBPATH As String = "\Seeds\additional.sdf"
        Friend Const PROGRAM_DATA_SUBPATH As String = "\QuadeVik\StudyMinder4"
        Friend Const CONSTANT_DATA_DB_PD_DEST_SUBPATH As String = "\QuadeVik\StudyMinder4\constant_data.sdf"
        Friend Const CONSTANT_DATA_DB_PD_SOURCE_SUBPATH As String = "\Seeds\constant_data.sdf"
    End Module
End Namespace
