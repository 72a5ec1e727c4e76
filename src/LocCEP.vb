' Looks up a postal code through a web service that returns XML and shows its street, district,
' city and state in four text boxes. On load the code is taken from Funcionarios.mskCEP and looked
' up once. The OK button repeats the lookup with the typed code, then copies the results into
' Funcionarios' fields.
Imports System
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data
Public Class LocCEP
    Private Sub btnSair_Click(sender As System.Object, e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub LocCEP_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        mskLCEP.Text = Funcionarios.mskCEP.Text()

        Dim CEP As String = ""
        CEP = mskLCEP.Text
        ' The hyphen is removed so a masked "12345-678" goes into the URL as "12345678".
        CEP = Replace(CEP, "-", "")

        Try
            Dim ds As New DataSet
            Dim url As String = "http://cep.republicavirtual.com.br/web_cep.php?cep=@cep&formato=xml".Replace("@cep", CEP)
            ' The first table's first row holds the address fields; any download, parse or
            ' missing-column error shows a message box.
            ds.ReadXml(url)
            TextBox1.Text = ds.Tables(0).Rows(0)("logradouro").ToString
            TextBox2.Text = ds.Tables(0).Rows(0)("bairro").ToString
            TextBox3.Text = ds.Tables(0).Rows(0)("cidade").ToString
            TextBox4.Text = ds.Tables(0).Rows(0)("uf").ToString
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro")
        End Try

        ' Focus returns to the code box so the user can correct it before pressing OK.
        mskLCEP.Focus()
    End Sub

    Private Sub btnOk_Click(sender As System.Object, e As System.EventArgs) Handles btnOk.Click
        Dim CEP As String = ""
        CEP = mskLCEP.Text
        CEP = Replace(CEP, "-", "")

        Try
            Dim ds As New DataSet
            Dim url As String = "http://cep.republicavirtual.com.br/web_cep.php?cep=@cep&formato=xml".Replace("@cep", CEP)
            ds.ReadXml(url)
            TextBox1.Text = ds.Tables(0).Rows(0)("logradouro").ToString
            TextBox2.Text = ds.Tables(0).Rows(0)("bairro").ToString
            TextBox3.Text = ds.Tables(0).Rows(0)("cidade").ToString
            TextBox4.Text = ds.Tables(0).Rows(0)("uf").ToString
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro")
        End Try

        ' This runs even when the lookup failed, copying whatever the boxes hold; its errors are
        ' ignored.
        Try
            Funcionarios.mskCEP.Text = mskLCEP.Text
            Funcionarios.txtEndereco.Text = TextBox1.Text
            Funcionarios.txtBairro.Text = TextBox2.Text
            Funcionarios.txtCidade.Text = TextBox3.Text
            Funcionarios.cmbEstado.Text = TextBox4.Text
        Catch ex As Exception
        End Try

    End Sub
End Class
