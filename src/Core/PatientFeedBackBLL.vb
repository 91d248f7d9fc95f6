Imports Cylaza.Sysatro.CAS.Domain
Imports MySqlConnector

Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>Patient feedback forms: their answered questions and the remarks given on each group.</summary>
    Public Class PatientFeedBackBLL

        Private Shared Function OpenConnection() As MySqlConnection
            Dim connection As New MySqlConnection(ConfigurationManager.ConnectionStrings("PatientFeedBack").ConnectionString)
            connection.Open()
            Return connection
        End Function

        ''' <summary>The answers of the given type, a row per answer (B is the table of answers); status is 'true'
        ''' on the groups that userCode gives remarks for. The condition is SQL that is appended as it stands.</summary>
        Public Function GetFeedBack(ByVal condition As String, ByVal userCode As String, ByVal type As String) As DataTable
            Dim sql As String = "SELECT G.GRC_DESC, G.GR_CODE, Q.Q_CODE, Q.Q_DESC, B.ANSWER, " &
                "CASE WHEN EXISTS (SELECT 1 FROM PF_GROUP_USER U WHERE U.GR_CODE = G.GR_CODE AND U.USER_CODE = @UserCode) " &
                "THEN 'true' ELSE 'false' END AS status " &
                "FROM PF_FEEDBACK B JOIN PF_QUESTION Q ON Q.Q_CODE = B.Q_CODE JOIN PF_GROUP G ON G.GR_CODE = Q.GR_CODE " &
                "WHERE Q.PF_TYPE = @Type " & condition & " ORDER BY G.GR_CODE, Q.Q_CODE"
            Dim table As New DataTable
            Using connection As MySqlConnection = OpenConnection(), command As New MySqlCommand(sql, connection)
                command.Parameters.AddWithValue("@UserCode", userCode)
                command.Parameters.AddWithValue("@Type", type)
                Call New MySqlDataAdapter(command).Fill(table)
            End Using
            Return table
        End Function

        ''' <summary>The remarks saved for the form and group of dto, empty where there are none.</summary>
        Public Function GetRemarks(ByVal dto As PFGroupRemarksDto) As String
            Using connection As MySqlConnection = OpenConnection(),
                  command As New MySqlCommand("SELECT REMARKS FROM PF_GROUP_REMARKS WHERE PFB_SLNO = @FbSlNo AND GR_CODE = @GroupId", connection)
                command.Parameters.AddWithValue("@FbSlNo", dto.FeedBackSlNo)
                command.Parameters.AddWithValue("@GroupId", dto.GroupId)
                Return Convert.ToString(command.ExecuteScalar())
            End Using
        End Function

        ''' <summary>Saves the remarks of dto for its form and group, replacing any saved before.</summary>
        Public Function InsertGroupRemarks(ByVal dto As PFGroupRemarksDto) As Boolean
            Using connection As MySqlConnection = OpenConnection(),
                  command As New MySqlCommand("REPLACE INTO PF_GROUP_REMARKS (PFB_SLNO, GR_CODE, REMARKS, USER_CODE) " &
                                              "VALUES (@FbSlNo, @GroupId, @Remarks, @UserCode)", connection)
                command.Parameters.AddWithValue("@FbSlNo", dto.FeedBackSlNo)
                command.Parameters.AddWithValue("@GroupId", dto.GroupId)
                command.Parameters.AddWithValue("@Remarks", dto.Remarks)
                command.Parameters.AddWithValue("@UserCode", dto.UserCode)
                Return command.ExecuteNonQuery() > 0
            End Using
        End Function
    End Class
End Namespace
