Imports System.Data.SqlClient
Public Class FrmVtIslemleri

    ''' <summary>
    ''' Opens FrmVtKur with the new-database option preselected and hides this form; the radio is
    ''' set on the same default instance that is shown.
    ''' </summary>
    Private Sub BtnVtKur_Click(sender As Object, e As EventArgs) Handles BtnVtKur.Click

        FrmVtKur.Show()
        FrmVtKur.Radionew.Checked = True
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Asks in turn for server, database, user and password; an empty answer at any step ends the
    ''' handler with nothing written, and InputBox returns an empty string on Cancel.
    ''' </summary>
    Private Sub BtnBaglantiGoster_Click(sender As Object, e As EventArgs) Handles BtnBaglantiGoster.Click
        Dim MSSQL_SERVER_NAME As String = InputBox("Server Name :", "MSSQL SERVER NAME", "")
        If MSSQL_SERVER_NAME <> "" Then

            Dim MSSQL_SERVER_DATABASE As String = InputBox("Database Name :", "MSSQL SERVER DATABASE NAME", "")
            If MSSQL_SERVER_DATABASE <> "" Then

                Dim MSSQL_SERVER_USERNAME As String = InputBox("User Name :", "MSSQL SERVER USER NAME", "")
                If MSSQL_SERVER_USERNAME <> "" Then

                    Dim MSSQL_SERVER_PASSWRD As String = InputBox("Password :", "MSSQL SERVER USER PASSWORD", "")
                    If MSSQL_SERVER_PASSWRD <> "" Then
                        Dim sqlCsb As New SqlConnectionStringBuilder()
                        sqlCsb.DataSource = MSSQL_SERVER_NAME
                        sqlCsb.InitialCatalog = MSSQL_SERVER_DATABASE
                        sqlCsb.PersistSecurityInfo = True
                        sqlCsb.UserID = MSSQL_SERVER_USERNAME
                        sqlCsb.Password = MSSQL_SERVER_PASSWRD
                        Dim sqlBaglanti As SqlConnection = New SqlConnection(sqlCsb.ConnectionString)
                        Try
                            sqlBaglanti.Open()
                        Catch ex As Exception
                            sqlBaglanti.Dispose()
                            MsgBox(ex.Message)
                            Exit Sub
                        End Try

                        If sqlBaglanti.State = ConnectionState.Open Then


                            ' The fields are joined by single spaces with "True" appended, so
                            ' "srv", "db", "sa", "pw" becomes "srv db sa pw True"; the fields stay
                            ' separable only while no value contains a space.
                            Dim Btxt As String = MSSQL_SERVER_NAME + " " + MSSQL_SERVER_DATABASE + " " + MSSQL_SERVER_USERNAME + " " + MSSQL_SERVER_PASSWRD + " " + "True"


                            ' The old file is deleted first, and any error such as a missing file
                            ' is ignored, because the append flag on the write below would
                            ' otherwise add to the previous content.
                            Try
                                My.Computer.FileSystem.DeleteFile(Application.StartupPath + "\" + "Baglanti.txt")
                            Catch ex As Exception
                            End Try
                            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Baglanti.txt", Btxt, True)
                            MsgBox("Baglantı Başarılı.")
                        End If
                        sqlBaglanti.Dispose()

                    Else

                        Exit Sub


                    End If

                Else

                    Exit Sub

                End If
            Else

                Exit Sub
            End If

        Else

            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Opens FrmVtKur in the same way as BtnVtKur_Click, but preselects the restore option instead.
    ''' </summary>
    Private Sub BtnVtYukle_Click(sender As Object, e As EventArgs) Handles BtnVtYukle.Click
        FrmVtKur.Show()
        FrmVtKur.Radiorestore.Checked = True
        Me.Hide()
    End Sub

    ''' <summary>
    ''' End stops the whole application, including hidden forms such as FrmVtKur, whenever this form
    ''' closes.
    ''' </summary>
    Private Sub FrmVtIslemleri_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        End
    End Sub
End Class
