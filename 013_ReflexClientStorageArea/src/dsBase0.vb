' Copies one crmx_base row into a new claDataBaseInfo, giving the caller the row's client type,
' engine, name, connection details and credentials. Each column that can be null is tested with
' its Is...Null method first and becomes an empty string when null.
Partial Class dsBase0
    Inherits Global.System.Data.DataSet

    Partial Public Class crmx_baseRow
        Inherits Global.System.Data.DataRow

        Public Function ToDataBaseInfo() As claDataBaseInfo
            Dim dbInfo As New claDataBaseInfo()
            With dbInfo
                ' These three columns are copied without a null test.
                .Type_Client = type_client
                .Type_Moteur = type_moteur
                .Nom_Base = nom_base
                ' A null column becomes "", so these fields are never Nothing.
                .DataSourceName = If(Me.IsdatasourcenameNull(), "", datasourcename)
                .DataBaseName = If(Me.IsdatabasenameNull(), "", databasename)
                .HostName = If(Me.IshostnameNull(), "", hostname)
                .ServerName = If(Me.IsservernameNull(), "", servername)
                .ClientLocale = If(Me.IsclientlocaleNull(), "", clientlocale)
                .DatabaseLocale = If(Me.IsdatabaselocaleNull(), "", databaselocale)
                .Login = If(Me.IsloginNull(), "", login)
                .Password = If(Me.IspasswordNull(), "", password)
            End With
            Return dbInfo
        End Function
    End Class
End Class
