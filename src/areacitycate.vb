' Loads the active, non-blank values of one Params column into the shared reader MainForm.RSS, and
' each function aliases its column as Area so callers read every list the same way. Each call
' replaces MainForm.StrSql, closes and reopens MainCon, and leaves the reader open for the caller.
' Closing the connection also ends any reader left by an earlier call, so one list must be read
' before the next is loaded. The Double argument is returned unchanged and never reaches the
' query.
Imports System.Data.SqlClient
Module areacitycate
    Function area1(ByVal g As Double) As Double

        ' Here g is passed ByVal, so the final assignment back to g touches only the local copy.
        area1 = g

        ' Rows with a null or empty Area, or with Active set to 'N', are left out. A null Active
        ' still counts as active, because isnull turns it into an empty string.
        MainForm.StrSql = New SqlCommand("Select Area from Params WHERE isnull(Area,'')<>'' and isnull(Active,'')<>'N'  Order By Area", MainCon)
        ' Closing first lets Open succeed whatever state an earlier call left the connection in,
        ' since Open throws on a connection that is not closed.
        If MainForm.StrSql.Connection.State <> ConnectionState.Closed Then MainForm.StrSql.Connection.Close()
        MainForm.StrSql.Connection.Open()
        MainForm.StrSql.ExecuteNonQuery()
        ' The reader needs the connection, so the connection stays open after return until the
        ' next call closes it.
        MainForm.RSS = MainForm.StrSql.ExecuteReader
        g = area1

    End Function
    ''' <summary>
    ''' Unlike area1, g is ByRef here, but it is reassigned the value it already had, so the
    ''' caller's variable does not change.
    ''' </summary>
    Function city1(ByRef g As Double) As Double
        city1 = g

        MainForm.StrSql = New SqlCommand("Select City as Area from Params WHERE isnull(City,'')<>'' and isnull(Active,'')<>'N'  Order By City", MainCon)
        If MainForm.StrSql.Connection.State <> ConnectionState.Closed Then MainForm.StrSql.Connection.Close()
        MainForm.StrSql.Connection.Open()
        MainForm.StrSql.ExecuteNonQuery()
        MainForm.RSS = MainForm.StrSql.ExecuteReader
        g = city1

    End Function
    Function cate(ByRef g As Double) As Double
        cate = g

        MainForm.StrSql = New SqlCommand("Select Category as Area from Params WHERE isnull(Category,'')<>''  and isnull(Active,'')<>'N' Order By Category", MainCon)
        If MainForm.StrSql.Connection.State <> ConnectionState.Closed Then MainForm.StrSql.Connection.Close()
        MainForm.StrSql.Connection.Open()
        MainForm.StrSql.ExecuteNonQuery()
        MainForm.RSS = MainForm.StrSql.ExecuteReader
        g = cate

    End Function
    Function occupation(ByRef g As Double) As Double
        occupation = g
        MainForm.StrSql = New SqlCommand("Select Occupation as Area from Params WHERE isnull(Occupation,'')<>'' and isnull(Active,'')<>'N'  Order By Occupation", MainCon)
        If MainForm.StrSql.Connection.State <> ConnectionState.Closed Then MainForm.StrSql.Connection.Close()
        MainForm.StrSql.Connection.Open()
        MainForm.StrSql.ExecuteNonQuery()
        MainForm.RSS = MainForm.StrSql.ExecuteReader
        g = occupation

    End Function
    Function religion(ByRef g As Double) As Double
        religion = g
        MainForm.StrSql = New SqlCommand("Select Religion as Area from Params WHERE isnull(Religion,'')<>'' and isnull(Active,'')<>'N'  Order By Religion", MainCon)
        If MainForm.StrSql.Connection.State <> ConnectionState.Closed Then MainForm.StrSql.Connection.Close()
        MainForm.StrSql.Connection.Open()
        MainForm.StrSql.ExecuteNonQuery()
        MainForm.RSS = MainForm.StrSql.ExecuteReader
        g = religion

    End Function

    Function bloodgroup(ByRef g As Double) As Double
        bloodgroup = g
        MainForm.StrSql = New SqlCommand("Select BloodGroup as Area from Params WHERE isnull(BloodGroup,'')<>'' and isnull(Active,'')<>'N'  Order By BloodGroup", MainCon)
        If MainForm.StrSql.Connection.State <> ConnectionState.Closed Then MainForm.StrSql.Connection.Close()
        MainForm.StrSql.Connection.Open()
        MainForm.StrSql.ExecuteNonQuery()
        MainForm.RSS = MainForm.StrSql.ExecuteReader
        g = bloodgroup

    End Function
    Function Member(ByRef g As Double) As Double
        Member = g
        MainForm.StrSql = New SqlCommand("Select Member as Area from Params WHERE isnull(Member,'')<>'' and isnull(Active,'')<>'N'  Order By Member", MainCon)
        If MainForm.StrSql.Connection.State <> ConnectionState.Closed Then MainForm.StrSql.Connection.Close()
        MainForm.StrSql.Connection.Open()
        MainForm.StrSql.ExecuteNonQuery()
        MainForm.RSS = MainForm.StrSql.ExecuteReader
        g = Member

    End Function


End Module
