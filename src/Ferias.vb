''' <summary>
''' Builds a vacation-pay statement for the employee currently shown on the Funcionarios form. On
''' load, and again when btnAtualizar is clicked for a chosen reference month, it works out thirteen
''' reference dates one month apart. It labels twelve monthly periods, fills one text box per period
''' with the sales total from ClnContas.SomaVenda, and takes a salary total over the whole span from
''' SomaSalario. btnCalcular reads those boxes and the rate fields back, derives the commission
''' share, the one-third amount and the net balance into labels. btnFerias then previews a single
''' page drawn from those same controls, with the balance spelled out in Portuguese by
''' NumeroToExtenso, getInteger and getDecimal. The print and calculation steps read only control
''' text, so the printed balance is whatever lblValor held when the preview was opened.
''' </summary>
Public Class Ferias
    ''' <summary>
    ''' Closes the form with no further steps.
    ''' </summary>
    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs when the form opens. It sets default rate fields and anchors the period dates on the
    ''' current month. It then fetches twelve monthly sales totals and one salary total for the
    ''' employee whose key is in Funcionarios.TextBox3.
    ''' </summary>
    Private Sub Ferias_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dtRead As SqlClient.SqlDataReader
        Dim ctFunc As ClnContas
        ' All thirteen dates are held as strings and every later use passes them back through
        ' CDate, so each value must stay in a form CDate can read.
        Dim DtaAtl, AuxDtaAtl1, AuxDtaAtl2, AuxDtaAtl3, AuxDtaAtl4, AuxDtaAtl5, AuxDtaAtl6, AuxDtaAtl7, AuxDtaAtl8, AuxDtaAtl9, AuxDtaAtl10, AuxDtaAtl11, AuxDtaAtl12 As String
        Dim sDiaRef As String

        ' Sets the defaults: a base of 12 used as the divisor in btnCalcular, a 5 percent
        ' commission, and zero deductions.
        txtBase.Text = 12
        txtComissao.Text = 5
        txtINSS.Text = 0
        txtVale.Text = 0
        ' txtSalario starts at 0 so btnCalcular still has a number when SomaSalario returns no
        ' row.
        txtSalario.Text = 0

        ' The reference day depends on Login.wLinha1. The value "01" makes each period run from
        ' the 26th to the 26th, and any other value makes it run from the 1st to the 1st.
        If Login.wLinha1 = "01" Then
            sDiaRef = "26/"
        Else
            sDiaRef = "01/"
        End If

        DtaAtl = DateTime.Now
        ' Rebuilds today as the reference day of the current month, for example the 26th of May
        ' under "01". The string is built day/month/year, so CDate reads it through the current
        ' culture's date order.
        DtaAtl = CDate(sDiaRef & Format(DateTime.Now, "MM") & "/" & Format(DateTime.Now, "yyyy"))

        ' Each AuxDtaAtlN steps N months back from DtaAtl and is rebuilt with the same reference
        ' day. The day is 26 or 1 and every month has at least 28 days, so AddMonths never shifts
        ' it. In May under "01", AuxDtaAtl1 is 26 April and AuxDtaAtl12 is 26 May of the previous
        ' year.
        AuxDtaAtl1 = CDate(sDiaRef & Format(CDate(DtaAtl).AddMonths(-1), "MM") & "/" & Format(CDate(DtaAtl).AddMonths(-1), "yyyy"))
        AuxDtaAtl2 = CDate(sDiaRef & Format(CDate(DtaAtl).AddMonths(-2), "MM") & "/" & Format(CDate(DtaAtl).AddMonths(-2), "yyyy"))
        AuxDtaAtl3 = CDate(sDiaRef & Format(CDate(DtaAtl).AddMonths(-3), "MM") & "/" & Format(CDate(DtaAtl).AddMonths(-3), "yyyy"))
        AuxDtaAtl4 = CDate(sDiaRef & Format(CDate(DtaAtl).AddMonths(-4), "MM") & "/" & Format(CDate(DtaAtl).AddMonths(-4), "yyyy"))
        AuxDtaAtl5 = CDate(sDiaRef & Format(CDate(DtaAtl).AddMonths(-5), "MM") & "/" & Format(CDate(DtaAtl).AddMonths(-5), "yyyy"))
        AuxDtaAtl6 = CDate(sDiaRef & Format(CDate(DtaAtl).AddMonths(-6), "MM") & "/" & Format(CDate(DtaAtl).AddMonths(-6), "yyyy"))
        AuxDtaAtl7 = CDate(sDiaRef & Format(CDate(DtaAtl).AddMonths(-7), "MM") & "/" & Format(CDate(DtaAtl).AddMonths(-7), "yyyy"))
        AuxDtaAtl8 = CDate(sDiaRef & Format(CDate(DtaAtl).AddMonths(-8), "MM") & "/" & Format(CDate(DtaAtl).AddMonths(-8), "yyyy"))
        AuxDtaAtl9 = CDate(sDiaRef & Format(CDate(DtaAtl).AddMonths(-9), "MM") & "/" & Format(CDate(DtaAtl).AddMonths(-9), "yyyy"))
        AuxDtaAtl10 = CDate(sDiaRef & Format(CDate(DtaAtl).AddMonths(-10), "MM") & "/" & Format(CDate(DtaAtl).AddMonths(-10), "yyyy"))
        AuxDtaAtl11 = CDate(sDiaRef & Format(CDate(DtaAtl).AddMonths(-11), "MM") & "/" & Format(CDate(DtaAtl).AddMonths(-11), "yyyy"))
        AuxDtaAtl12 = CDate(sDiaRef & Format(CDate(DtaAtl).AddMonths(-12), "MM") & "/" & Format(CDate(DtaAtl).AddMonths(-12), "yyyy"))


        ' Label17 through Label28 name the twelve periods from newest to oldest as abbreviated
        ' month names in the current culture. Under "01" a period is named by the month of its end
        ' date, so 26 April to 26 May shows May. Otherwise it is named by its start month, so 1
        ' April to 1 May shows April.
        If Login.wLinha1 = "01" Then
            Label17.Text = Format(CDate(DtaAtl), "MMM")
            Label18.Text = Format(CDate(AuxDtaAtl1), "MMM")
            Label19.Text = Format(CDate(AuxDtaAtl2), "MMM")
            Label20.Text = Format(CDate(AuxDtaAtl3), "MMM")
            Label21.Text = Format(CDate(AuxDtaAtl4), "MMM")
            Label22.Text = Format(CDate(AuxDtaAtl5), "MMM")
            Label23.Text = Format(CDate(AuxDtaAtl6), "MMM")
            Label24.Text = Format(CDate(AuxDtaAtl7), "MMM")
            Label25.Text = Format(CDate(AuxDtaAtl8), "MMM")
            Label26.Text = Format(CDate(AuxDtaAtl9), "MMM")
            Label27.Text = Format(CDate(AuxDtaAtl10), "MMM")
            Label28.Text = Format(CDate(AuxDtaAtl11), "MMM")
        Else
            Label17.Text = Format(CDate(AuxDtaAtl1), "MMM")
            Label18.Text = Format(CDate(AuxDtaAtl2), "MMM")
            Label19.Text = Format(CDate(AuxDtaAtl3), "MMM")
            Label20.Text = Format(CDate(AuxDtaAtl4), "MMM")
            Label21.Text = Format(CDate(AuxDtaAtl5), "MMM")
            Label22.Text = Format(CDate(AuxDtaAtl6), "MMM")
            Label23.Text = Format(CDate(AuxDtaAtl7), "MMM")
            Label24.Text = Format(CDate(AuxDtaAtl8), "MMM")
            Label25.Text = Format(CDate(AuxDtaAtl9), "MMM")
            Label26.Text = Format(CDate(AuxDtaAtl10), "MMM")
            Label27.Text = Format(CDate(AuxDtaAtl11), "MMM")
            Label28.Text = Format(CDate(AuxDtaAtl12), "MMM")
        End If

        ' TipFun is set once here and carries through every following query, because the later
        ' With blocks change only the two dates.
        ctFunc = New ClnContas()
        With ctFunc
            .DataIni = AuxDtaAtl1
            .DataFin = DtaAtl
            ' A checked chkTipoFun passes "G", otherwise an empty string; what either value
            ' selects is decided inside ClnContas.
            If chkTipoFun.Checked = True Then
                .TipFun = "G"
            Else
                .TipFun = ""
            End If
        End With

        ' The newest period, AuxDtaAtl1 to DtaAtl, goes to txtJan whatever its calendar month.
        ' Each following block moves both bounds one month back into the next box, so txtDez ends
        ' with AuxDtaAtl12 to AuxDtaAtl11.
        dtRead = ctFunc.SomaVenda(Funcionarios.TextBox3.Text)
        Try
            ' Only the first row's valor column is used. If no row comes back, the box keeps its
            ' current text. A null or unconvertible valor fails in CStr or FormatCurrency, and the
            ' catch writes 0.
            If dtRead.Read Then
                txtJan.Text = FormatCurrency(CStr(dtRead("valor")), 2)
            End If
        Catch ex As Exception
            ' Assigning the integer 0 stores the text "0", which btnCalcular can still convert.
            txtJan.Text = 0
        End Try
        ' Closed outside the Try, so the reader is released whether or not the conversion failed,
        ' before dtRead is reassigned to the next query.
        dtRead.Close()

        With ctFunc
            .DataIni = AuxDtaAtl2
            .DataFin = AuxDtaAtl1
        End With

        ' Second period, AuxDtaAtl2 to AuxDtaAtl1, goes into txtFev; the same block then repeats
        ' for each older month through txtDez.
        dtRead = ctFunc.SomaVenda(Funcionarios.TextBox3.Text)
        Try
            If dtRead.Read Then
                txtFev.Text = FormatCurrency(CStr(dtRead("valor")), 2)
            End If
        Catch ex As Exception
            txtFev.Text = 0
        End Try
        dtRead.Close()

        With ctFunc
            .DataIni = AuxDtaAtl3
            .DataFin = AuxDtaAtl2
        End With

        dtRead = ctFunc.SomaVenda(Funcionarios.TextBox3.Text)
        Try
            If dtRead.Read Then
                txtMar.Text = FormatCurrency(CStr(dtRead("valor")), 2)
            End If
        Catch ex As Exception
            txtMar.Text = 0
        End Try
        dtRead.Close()

        With ctFunc
            .DataIni = AuxDtaAtl4
            .DataFin = AuxDtaAtl3
        End With

        dtRead = ctFunc.SomaVenda(Funcionarios.TextBox3.Text)
        Try
            If dtRead.Read Then
                txtAbr.Text = FormatCurrency(CStr(dtRead("valor")), 2)
            End If
        Catch ex As Exception
            txtAbr.Text = 0
        End Try
        dtRead.Close()

        With ctFunc
            .DataIni = AuxDtaAtl5
            .DataFin = AuxDtaAtl4
        End With

        dtRead = ctFunc.SomaVenda(Funcionarios.TextBox3.Text)
        Try
            If dtRead.Read Then
                txtMai.Text = FormatCurrency(CStr(dtRead("valor")), 2)
            End If
        Catch ex As Exception
            txtMai.Text = 0
        End Try
        dtRead.Close()

        With ctFunc
            .DataIni = AuxDtaAtl6
            .DataFin = AuxDtaAtl5
        End With

        dtRead = ctFunc.SomaVenda(Funcionarios.TextBox3.Text)
        Try
            If dtRead.Read Then
                txtJun.Text = FormatCurrency(CStr(dtRead("valor")), 2)
            End If
        Catch ex As Exception
            txtJun.Text = 0
        End Try
        dtRead.Close()

        With ctFunc
            .DataIni = AuxDtaAtl7
            .DataFin = AuxDtaAtl6
        End With

        dtRead = ctFunc.SomaVenda(Funcionarios.TextBox3.Text)
        Try
            If dtRead.Read Then
                txtJul.Text = FormatCurrency(CStr(dtRead("valor")), 2)
            End If
        Catch ex As Exception
            txtJul.Text = 0
        End Try
        dtRead.Close()

        With ctFunc
            .DataIni = AuxDtaAtl8
            .DataFin = AuxDtaAtl7
        End With

        dtRead = ctFunc.SomaVenda(Funcionarios.TextBox3.Text)
        Try
            If dtRead.Read Then
                txtAgo.Text = FormatCurrency(CStr(dtRead("valor")), 2)
            End If
        Catch ex As Exception
            txtAgo.Text = 0
        End Try
        dtRead.Close()

        With ctFunc
            .DataIni = AuxDtaAtl9
            .DataFin = AuxDtaAtl8
        End With

        dtRead = ctFunc.SomaVenda(Funcionarios.TextBox3.Text)
        Try
            If dtRead.Read Then
                txtSet.Text = FormatCurrency(CStr(dtRead("valor")), 2)
            End If
        Catch ex As Exception
            txtSet.Text = 0
        End Try
        dtRead.Close()

        With ctFunc
            .DataIni = AuxDtaAtl10
            .DataFin = AuxDtaAtl9
        End With

        dtRead = ctFunc.SomaVenda(Funcionarios.TextBox3.Text)
        Try
            If dtRead.Read Then
                txtOut.Text = FormatCurrency(CStr(dtRead("valor")), 2)
            End If
        Catch ex As Exception
            txtOut.Text = 0
        End Try
        dtRead.Close()

        With ctFunc
            .DataIni = AuxDtaAtl11
            .DataFin = AuxDtaAtl10
        End With

        dtRead = ctFunc.SomaVenda(Funcionarios.TextBox3.Text)
        Try
            If dtRead.Read Then
                txtNov.Text = FormatCurrency(CStr(dtRead("valor")), 2)
            End If
        Catch ex As Exception
            txtNov.Text = 0
        End Try
        dtRead.Close()

        With ctFunc
            .DataIni = AuxDtaAtl12
            .DataFin = AuxDtaAtl11
        End With

        dtRead = ctFunc.SomaVenda(Funcionarios.TextBox3.Text)
        Try
            If dtRead.Read Then
                txtDez.Text = FormatCurrency(CStr(dtRead("valor")), 2)
            End If
        Catch ex As Exception
            txtDez.Text = 0
        End Try
        dtRead.Close()

        ' The salary query spans all twelve periods, from AuxDtaAtl12 to DtaAtl, and reuses the
        ' TipFun set earlier.
        With ctFunc
            .DataIni = AuxDtaAtl12
            .DataFin = DtaAtl
        End With

        dtRead = ctFunc.SomaSalario(Funcionarios.TextBox3.Text)
        Try
            If dtRead.Read Then
                ' Turning GroupDigits off keeps thousands separators out of the salary text,
                ' unlike the sales boxes; btnCalcular later reads this text back with CDbl.
                txtSalario.Text = FormatCurrency(CStr(dtRead("valor")), 2, GroupDigits:=TriState.False)
            End If
        Catch ex As Exception
            txtSalario.Text = 0
        End Try
        dtRead.Close()

        ' Header labels are copied from the Funcionarios form's controls as they stand at this
        ' moment, and the print handler reads them from here.
        lblNome.Text = Funcionarios.txtNome.Text
        lblSexo.Text = Funcionarios.txtSexo.Text
        lblCargo.Text = Funcionarios.txtCargo.Text
        lblEmpresa.Text = Funcionarios.cmbEmpresa.Text
        lblRegistro.Text = Funcionarios.dtpRegistro.Text

    End Sub

    ''' <summary>
    ''' Repeats the load sequence for the month picked in dtpDataRef instead of today. It leaves the
    ''' rate and deduction boxes as the user set them. A period whose query returns no row keeps the
    ''' value from the previous fetch.
    ''' </summary>
    Private Sub btnAtualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtualizar.Click
        Dim dtRead As SqlClient.SqlDataReader
        Dim ctFunc As ClnContas
        Dim DtaAtl, AuxDtaAtl1, AuxDtaAtl2, AuxDtaAtl3, AuxDtaAtl4, AuxDtaAtl5, AuxDtaAtl6, AuxDtaAtl7, AuxDtaAtl8, AuxDtaAtl9, AuxDtaAtl10, AuxDtaAtl11, AuxDtaAtl12 As String
        Dim sDiaRef As String
        DtaAtl = DateTime.Now

        If Login.wLinha1 = "01" Then
            sDiaRef = "26/"
        Else
            sDiaRef = "01/"
        End If

        ' Only the month and year of dtpDataRef are used; its day is replaced by the reference
        ' day, so any day within a month gives the same periods.
        DtaAtl = CDate(sDiaRef & Format(dtpDataRef.Value, "MM") & "/" & Format(dtpDataRef.Value, "yyyy"))

        AuxDtaAtl1 = CDate(sDiaRef & Format(CDate(DtaAtl).AddMonths(-1), "MM") & "/" & Format(CDate(DtaAtl).AddMonths(-1), "yyyy"))
        AuxDtaAtl2 = CDate(sDiaRef & Format(CDate(DtaAtl).AddMonths(-2), "MM") & "/" & Format(CDate(DtaAtl).AddMonths(-2), "yyyy"))
        AuxDtaAtl3 = CDate(sDiaRef & Format(CDate(DtaAtl).AddMonths(-3), "MM") & "/" & Format(CDate(DtaAtl).AddMonths(-3), "yyyy"))
        AuxDtaAtl4 = CDate(sDiaRef & Format(CDate(DtaAtl).AddMonths(-4), "MM") & "/" & Format(CDate(DtaAtl).AddMonths(-4), "yyyy"))
        AuxDtaAtl5 = CDate(sDiaRef & Format(CDate(DtaAtl).AddMonths(-5), "MM") & "/" & Format(CDate(DtaAtl).AddMonths(-5), "yyyy"))
        AuxDtaAtl6 = CDate(sDiaRef & Format(CDate(DtaAtl).AddMonths(-6), "MM") & "/" & Format(CDate(DtaAtl).AddMonths(-6), "yyyy"))
        AuxDtaAtl7 = CDate(sDiaRef & Format(CDate(DtaAtl).AddMonths(-7), "MM") & "/" & Format(CDate(DtaAtl).AddMonths(-7), "yyyy"))
        AuxDtaAtl8 = CDate(sDiaRef & Format(CDate(DtaAtl).AddMonths(-8), "MM") & "/" & Format(CDate(DtaAtl).AddMonths(-8), "yyyy"))
        AuxDtaAtl9 = CDate(sDiaRef & Format(CDate(DtaAtl).AddMonths(-9), "MM") & "/" & Format(CDate(DtaAtl).AddMonths(-9), "yyyy"))
        AuxDtaAtl10 = CDate(sDiaRef & Format(CDate(DtaAtl).AddMonths(-10), "MM") & "/" & Format(CDate(DtaAtl).AddMonths(-10), "yyyy"))
        AuxDtaAtl11 = CDate(sDiaRef & Format(CDate(DtaAtl).AddMonths(-11), "MM") & "/" & Format(CDate(DtaAtl).AddMonths(-11), "yyyy"))
        AuxDtaAtl12 = CDate(sDiaRef & Format(CDate(DtaAtl).AddMonths(-12), "MM") & "/" & Format(CDate(DtaAtl).AddMonths(-12), "yyyy"))

        If Login.wLinha1 = "01" Then
            Label17.Text = Format(CDate(DtaAtl), "MMM")
            Label18.Text = Format(CDate(AuxDtaAtl1), "MMM")
            Label19.Text = Format(CDate(AuxDtaAtl2), "MMM")
            Label20.Text = Format(CDate(AuxDtaAtl3), "MMM")
            Label21.Text = Format(CDate(AuxDtaAtl4), "MMM")
            Label22.Text = Format(CDate(AuxDtaAtl5), "MMM")
            Label23.Text = Format(CDate(AuxDtaAtl6), "MMM")
            Label24.Text = Format(CDate(AuxDtaAtl7), "MMM")
            Label25.Text = Format(CDate(AuxDtaAtl8), "MMM")
            Label26.Text = Format(CDate(AuxDtaAtl9), "MMM")
            Label27.Text = Format(CDate(AuxDtaAtl10), "MMM")
            Label28.Text = Format(CDate(AuxDtaAtl11), "MMM")
        Else
            Label17.Text = Format(CDate(AuxDtaAtl1), "MMM")
            Label18.Text = Format(CDate(AuxDtaAtl2), "MMM")
            Label19.Text = Format(CDate(AuxDtaAtl3), "MMM")
            Label20.Text = Format(CDate(AuxDtaAtl4), "MMM")
            Label21.Text = Format(CDate(AuxDtaAtl5), "MMM")
            Label22.Text = Format(CDate(AuxDtaAtl6), "MMM")
            Label23.Text = Format(CDate(AuxDtaAtl7), "MMM")
            Label24.Text = Format(CDate(AuxDtaAtl8), "MMM")
            Label25.Text = Format(CDate(AuxDtaAtl9), "MMM")
            Label26.Text = Format(CDate(AuxDtaAtl10), "MMM")
            Label27.Text = Format(CDate(AuxDtaAtl11), "MMM")
            Label28.Text = Format(CDate(AuxDtaAtl12), "MMM")
        End If

        ' A fresh ClnContas is built on each refresh and chkTipoFun is read again. Toggling the
        ' box and refreshing therefore reruns all thirteen queries with the new TipFun.
        ctFunc = New ClnContas()
        With ctFunc
            .DataIni = AuxDtaAtl1
            .DataFin = DtaAtl
            If chkTipoFun.Checked = True Then
                .TipFun = "G"
            Else
                .TipFun = ""
            End If
        End With

        ' Query order and box order match the load handler, so box N still holds the period N
        ' months back from the reference month.
        dtRead = ctFunc.SomaVenda(Funcionarios.TextBox3.Text)
        Try
            If dtRead.Read Then
                txtJan.Text = FormatCurrency(CStr(dtRead("valor")), 2)
            End If
        Catch ex As Exception
            txtJan.Text = 0
        End Try
        dtRead.Close()

        With ctFunc
            .DataIni = AuxDtaAtl2
            .DataFin = AuxDtaAtl1
        End With

        dtRead = ctFunc.SomaVenda(Funcionarios.TextBox3.Text)
        Try
            If dtRead.Read Then
                txtFev.Text = FormatCurrency(CStr(dtRead("valor")), 2)
            End If
        Catch ex As Exception
            txtFev.Text = 0
        End Try
        dtRead.Close()

        With ctFunc
            .DataIni = AuxDtaAtl3
            .DataFin = AuxDtaAtl2
        End With

        dtRead = ctFunc.SomaVenda(Funcionarios.TextBox3.Text)
        Try
            If dtRead.Read Then
                txtMar.Text = FormatCurrency(CStr(dtRead("valor")), 2)
            End If
        Catch ex As Exception
            txtMar.Text = 0
        End Try
        dtRead.Close()

        With ctFunc
            .DataIni = AuxDtaAtl4
            .DataFin = AuxDtaAtl3
        End With

        dtRead = ctFunc.SomaVenda(Funcionarios.TextBox3.Text)
        Try
            If dtRead.Read Then
                txtAbr.Text = FormatCurrency(CStr(dtRead("valor")), 2)
            End If
        Catch ex As Exception
            txtAbr.Text = 0
        End Try
        dtRead.Close()

        With ctFunc
            .DataIni = AuxDtaAtl5
            .DataFin = AuxDtaAtl4
        End With

        dtRead = ctFunc.SomaVenda(Funcionarios.TextBox3.Text)
        Try
            If dtRead.Read Then
                txtMai.Text = FormatCurrency(CStr(dtRead("valor")), 2)
            End If
        Catch ex As Exception
            txtMai.Text = 0
        End Try
        dtRead.Close()

        With ctFunc
            .DataIni = AuxDtaAtl6
            .DataFin = AuxDtaAtl5
        End With

        dtRead = ctFunc.SomaVenda(Funcionarios.TextBox3.Text)
        Try
            If dtRead.Read Then
                txtJun.Text = FormatCurrency(CStr(dtRead("valor")), 2)
            End If
        Catch ex As Exception
            txtJun.Text = 0
        End Try
        dtRead.Close()

        With ctFunc
            .DataIni = AuxDtaAtl7
            .DataFin = AuxDtaAtl6
        End With

        dtRead = ctFunc.SomaVenda(Funcionarios.TextBox3.Text)
        Try
            If dtRead.Read Then
                txtJul.Text = FormatCurrency(CStr(dtRead("valor")), 2)
            End If
        Catch ex As Exception
            txtJul.Text = 0
        End Try
        dtRead.Close()

        With ctFunc
            .DataIni = AuxDtaAtl8
            .DataFin = AuxDtaAtl7
        End With

        dtRead = ctFunc.SomaVenda(Funcionarios.TextBox3.Text)
        Try
            If dtRead.Read Then
                txtAgo.Text = FormatCurrency(CStr(dtRead("valor")), 2)
            End If
        Catch ex As Exception
            txtAgo.Text = 0
        End Try
        dtRead.Close()

        With ctFunc
            .DataIni = AuxDtaAtl9
            .DataFin = AuxDtaAtl8
        End With

        dtRead = ctFunc.SomaVenda(Funcionarios.TextBox3.Text)
        Try
            If dtRead.Read Then
                txtSet.Text = FormatCurrency(CStr(dtRead("valor")), 2)
            End If
        Catch ex As Exception
            txtSet.Text = 0
        End Try
        dtRead.Close()

        With ctFunc
            .DataIni = AuxDtaAtl10
            .DataFin = AuxDtaAtl9
        End With

        dtRead = ctFunc.SomaVenda(Funcionarios.TextBox3.Text)
        Try
            If dtRead.Read Then
                txtOut.Text = FormatCurrency(CStr(dtRead("valor")), 2)
            End If
        Catch ex As Exception
            txtOut.Text = 0
        End Try
        dtRead.Close()

        With ctFunc
            .DataIni = AuxDtaAtl11
            .DataFin = AuxDtaAtl10
        End With

        dtRead = ctFunc.SomaVenda(Funcionarios.TextBox3.Text)
        Try
            If dtRead.Read Then
                txtNov.Text = FormatCurrency(CStr(dtRead("valor")), 2)
            End If
        Catch ex As Exception
            txtNov.Text = 0
        End Try
        dtRead.Close()

        With ctFunc
            .DataIni = AuxDtaAtl12
            .DataFin = AuxDtaAtl11
        End With

        dtRead = ctFunc.SomaVenda(Funcionarios.TextBox3.Text)
        Try
            If dtRead.Read Then
                txtDez.Text = FormatCurrency(CStr(dtRead("valor")), 2)
            End If
        Catch ex As Exception
            txtDez.Text = 0
        End Try
        dtRead.Close()

        With ctFunc
            .DataIni = AuxDtaAtl12
            .DataFin = DtaAtl
        End With

        ' As on load, the salary covers the whole twelve-period span, and txtSalario is
        ' overwritten only when a row comes back.
        dtRead = ctFunc.SomaSalario(Funcionarios.TextBox3.Text)
        Try
            If dtRead.Read Then
                txtSalario.Text = FormatCurrency(CStr(dtRead("valor")), 2, GroupDigits:=TriState.False)
            End If
        Catch ex As Exception
            txtSalario.Text = 0
        End Try
        dtRead.Close()

        lblNome.Text = Funcionarios.txtNome.Text
        lblSexo.Text = Funcionarios.txtSexo.Text
        lblCargo.Text = Funcionarios.txtCargo.Text
        lblEmpresa.Text = Funcionarios.cmbEmpresa.Text
        lblRegistro.Text = Funcionarios.dtpRegistro.Text


    End Sub

    ''' <summary>
    ''' Opens a print preview of the statement. paginaAtual is reset first so the footer counter
    ''' starts at 1. A new PrintDocument is assigned to the WithEvents field so its PrintPage event
    ''' reaches m_PrintDocument_PrintPage.
    ''' </summary>
    Private Sub btnFerias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFerias.Click
        Me.paginaAtual = 1

        m_PrintDocument = New Printing.PrintDocument()
        PrintPreviewDialog1.Text = "Vizualizando Impressão"
        ' Portrait orientation; the page handler draws at fixed vertical positions down to about
        ' 810 units, plus a footer on the bottom margin.
        m_PrintDocument.DefaultPageSettings.Landscape = False
        PrintPreviewDialog1.Document = m_PrintDocument
        ' ShowDialog blocks until the preview closes, and the preview renders the page by raising
        ' PrintPage on m_PrintDocument.
        PrintPreviewDialog1.ShowDialog()
    End Sub
    ''' <summary>
    ''' Page number drawn in the footer; it is reset by btnFerias and incremented after each page is
    ''' drawn.
    ''' </summary>
    Private paginaAtual As Integer = 1
    ''' <summary>
    ''' Holds the balance spelled out in words, rewritten on every page draw.
    ''' </summary>
    Private wValorExtenso As String
    Private wchkTipFun As String = ""
    ''' <summary>
    ''' WithEvents lets the Handles clause on the PrintPage handler bind to whichever PrintDocument
    ''' is assigned here.
    ''' </summary>
    Private WithEvents m_PrintDocument As Printing.PrintDocument
    ''' <summary>
    ''' Draws the whole statement on one page. Left and right edges follow the page margins, while
    ''' most vertical positions are fixed numbers in the print Graphics unit, hundredths of an inch
    ''' by default. Every value comes from control text, so nothing is recalculated here.
    ''' </summary>
    Private Sub m_PrintDocument_PrintPage(ByVal sender As Object, _
             ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
             Handles m_PrintDocument.PrintPage

        Dim stringPageNumber As Single = 0
        Dim LinhasTotal As Integer = 0
        Dim yPos As Single = 0
        ' Horizontal positions are offsets from this left edge, for example leftMargen + 100 for
        ' each value column.
        Dim leftMargen As Single = e.MarginBounds.Left
        Dim topMargen As Single = e.MarginBounds.Top + 200
        Dim rightMargin As Single = e.MarginBounds.Right
        ' The footer rule and texts sit 20 units above the bottom margin.
        Dim bottomMargin As Single = e.MarginBounds.Bottom - 20

        Dim penCaneta As Pen = New Pen(Color.Black, 1.0F)
        Dim writeFont As Font = New System.Drawing.Font("Times New Roman", 9)
        Dim writeFont12b As Font = New System.Drawing.Font("Comic Sans MS", 15)
        Dim writeFont10b As Font = New System.Drawing.Font("Verdana", 12, FontStyle.Bold)
        Dim writeFont8 As Font = New System.Drawing.Font("Verdana", 8)
        Dim writeFont10 As Font = New System.Drawing.Font("Verdana", 9)
        '--- Escreve o Cabeçalho
        LinhasTotal = 0

        ' Title, timestamp and operator are drawn at fixed heights from 35 to 75, above the first
        ' rule at 105. Date.Now is printed through its default string conversion.
        e.Graphics.DrawString("Demonstrativo de Pagamento de Férias", writeFont10b, Brushes.Blue, leftMargen + 90, 35, New StringFormat())
        e.Graphics.DrawString(Date.Now, writeFont8, Brushes.Maroon, leftMargen + 450, 55, New StringFormat())
        e.Graphics.DrawString("Operador: " & Login.UsernameTextBox.Text, writeFont8, Brushes.Maroon, leftMargen + 450, 75, New StringFormat())

        ' Rules at 105, 175, 265, 355 and 635 split the sheet into employee, enjoyment period,
        ' acquisition period, payment details and sales history. The side lines and the rule at
        ' 785 close the frame.
        e.Graphics.DrawLine(penCaneta, leftMargen, 105, rightMargin, 105)

        ' Captions use writeFont10 and values use writeFont at leftMargen + 100, the column shared
        ' by every single-value row.
        e.Graphics.DrawString("Funcionario:", writeFont10, Brushes.Black, leftMargen + 10, 110, New StringFormat())
        e.Graphics.DrawString(lblNome.Text, writeFont, Brushes.Black, leftMargen + 100, 110, New StringFormat())

        e.Graphics.DrawString("Cargo:", writeFont10, Brushes.Black, leftMargen + 10, 140, New StringFormat())
        e.Graphics.DrawString(lblCargo.Text, writeFont, Brushes.Black, leftMargen + 100, 140, New StringFormat())

        e.Graphics.DrawLine(penCaneta, leftMargen, 175, rightMargin, 175)
        e.Graphics.DrawString("Periodo de Gozo", writeFont10, Brushes.Black, leftMargen + 10, 180, New StringFormat())
        ' The date pickers' texts are printed as displayed, so their format follows each picker's
        ' own settings.
        e.Graphics.DrawString(dtpGDat1.Text & " a " & dtpGDat2.Text, writeFont, Brushes.Black, leftMargen + 20, 210, New StringFormat())

        e.Graphics.DrawLine(penCaneta, leftMargen, 265, rightMargin, 265)
        e.Graphics.DrawString("Periodo de Aquisitivo", writeFont10, Brushes.Black, leftMargen + 10, 270, New StringFormat())
        e.Graphics.DrawString(dtpADat1.Text & " a " & dtpADat2.Text, writeFont, Brushes.Black, leftMargen + 20, 300, New StringFormat())

        e.Graphics.DrawLine(penCaneta, leftMargen, 355, rightMargin, 355)
        e.Graphics.DrawString("Detalhes para Pagamento", writeFont10, Brushes.Black, leftMargen + 10, 360, New StringFormat())

        ' Payment rows step down 30 units from 420. Vendas, Valor, 1/3 and the balance show label
        ' values set by btnCalcular, so they print empty or earlier values until it has run.
        e.Graphics.DrawString("INSS", writeFont10, Brushes.Black, leftMargen + 10, 420, New StringFormat())
        e.Graphics.DrawString(txtINSS.Text, writeFont, Brushes.Black, leftMargen + 100, 420, New StringFormat())

        e.Graphics.DrawString("Vale", writeFont10, Brushes.Black, leftMargen + 10, 450, New StringFormat())
        e.Graphics.DrawString(txtVale.Text, writeFont, Brushes.Black, leftMargen + 100, 450, New StringFormat())

        e.Graphics.DrawString("Salário", writeFont10, Brushes.Black, leftMargen + 10, 480, New StringFormat())
        e.Graphics.DrawString(txtSalario.Text, writeFont, Brushes.Black, leftMargen + 100, 480, New StringFormat())

        e.Graphics.DrawString("Vendas", writeFont10, Brushes.Black, leftMargen + 10, 510, New StringFormat())
        e.Graphics.DrawString(lblVendas.Text, writeFont, Brushes.Black, leftMargen + 100, 510, New StringFormat())
        ' Commission percent and base share the Vendas row at columns 210 and 410, each value
        ' placed 100 units right of its caption.
        e.Graphics.DrawString("% Comissão", writeFont10, Brushes.Black, leftMargen + 210, 510, New StringFormat())
        e.Graphics.DrawString(txtComissao.Text, writeFont, Brushes.Black, leftMargen + 310, 510, New StringFormat())
        e.Graphics.DrawString("Base p/Calc.:", writeFont10, Brushes.Black, leftMargen + 410, 510, New StringFormat())
        e.Graphics.DrawString(txtBase.Text, writeFont, Brushes.Black, leftMargen + 510, 510, New StringFormat())

        e.Graphics.DrawString("Valor", writeFont10, Brushes.Black, leftMargen + 10, 540, New StringFormat())
        e.Graphics.DrawString(lblValCalc.Text, writeFont, Brushes.Black, leftMargen + 100, 540, New StringFormat())

        e.Graphics.DrawString("1/3 S/Férias", writeFont10, Brushes.Black, leftMargen + 10, 570, New StringFormat())
        e.Graphics.DrawString(lbl13Fer.Text, writeFont, Brushes.Black, leftMargen + 100, 570, New StringFormat())

        ' The balance uses the larger bold font and a green brush, with its value moved to
        ' leftMargen + 190 to clear the wider caption.
        e.Graphics.DrawString("Saldo a Receber", writeFont10b, Brushes.Black, leftMargen + 10, 610, New StringFormat())
        e.Graphics.DrawString(lblValor.Text, writeFont10b, Brushes.Green, leftMargen + 190, 610, New StringFormat())

        e.Graphics.DrawLine(penCaneta, leftMargen, 635, rightMargin, 635)
        e.Graphics.DrawString("Histórico de Vendas (Quando imputado)", writeFont10, Brushes.Black, leftMargen + 10, 640, New StringFormat())

        ' The twelve period labels and boxes form a three-column grid of four rows, 30 units apart
        ' from 670. The newest period comes first, in the order Label17 to Label28 and txtJan to
        ' txtDez were filled.
        e.Graphics.DrawString(Label17.Text, writeFont10, Brushes.Black, leftMargen + 10, 670, New StringFormat())
        e.Graphics.DrawString(txtJan.Text, writeFont, Brushes.Black, leftMargen + 100, 670, New StringFormat())
        e.Graphics.DrawString(Label18.Text, writeFont10, Brushes.Black, leftMargen + 210, 670, New StringFormat())
        e.Graphics.DrawString(txtFev.Text, writeFont, Brushes.Black, leftMargen + 300, 670, New StringFormat())
        e.Graphics.DrawString(Label19.Text, writeFont10, Brushes.Black, leftMargen + 410, 670, New StringFormat())
        e.Graphics.DrawString(txtMar.Text, writeFont, Brushes.Black, leftMargen + 500, 670, New StringFormat())

        e.Graphics.DrawString(Label20.Text, writeFont10, Brushes.Black, leftMargen + 10, 700, New StringFormat())
        e.Graphics.DrawString(txtAbr.Text, writeFont, Brushes.Black, leftMargen + 100, 700, New StringFormat())
        e.Graphics.DrawString(Label21.Text, writeFont10, Brushes.Black, leftMargen + 210, 700, New StringFormat())
        e.Graphics.DrawString(txtMai.Text, writeFont, Brushes.Black, leftMargen + 300, 700, New StringFormat())
        e.Graphics.DrawString(Label22.Text, writeFont10, Brushes.Black, leftMargen + 410, 700, New StringFormat())
        e.Graphics.DrawString(txtJun.Text, writeFont, Brushes.Black, leftMargen + 500, 700, New StringFormat())

        e.Graphics.DrawString(Label23.Text, writeFont10, Brushes.Black, leftMargen + 10, 730, New StringFormat())
        e.Graphics.DrawString(txtJul.Text, writeFont, Brushes.Black, leftMargen + 100, 730, New StringFormat())
        e.Graphics.DrawString(Label24.Text, writeFont10, Brushes.Black, leftMargen + 210, 730, New StringFormat())
        e.Graphics.DrawString(txtAgo.Text, writeFont, Brushes.Black, leftMargen + 300, 730, New StringFormat())
        e.Graphics.DrawString(Label25.Text, writeFont10, Brushes.Black, leftMargen + 410, 730, New StringFormat())
        e.Graphics.DrawString(txtSet.Text, writeFont, Brushes.Black, leftMargen + 500, 730, New StringFormat())

        e.Graphics.DrawString(Label26.Text, writeFont10, Brushes.Black, leftMargen + 10, 760, New StringFormat())
        e.Graphics.DrawString(txtOut.Text, writeFont, Brushes.Black, leftMargen + 100, 760, New StringFormat())
        e.Graphics.DrawString(Label27.Text, writeFont10, Brushes.Black, leftMargen + 210, 760, New StringFormat())
        e.Graphics.DrawString(txtNov.Text, writeFont, Brushes.Black, leftMargen + 300, 760, New StringFormat())
        e.Graphics.DrawString(Label28.Text, writeFont10, Brushes.Black, leftMargen + 410, 760, New StringFormat())
        e.Graphics.DrawString(txtDez.Text, writeFont, Brushes.Black, leftMargen + 500, 760, New StringFormat())

        '---Linhas Horizontais---635,785

        e.Graphics.DrawLine(penCaneta, leftMargen, 785, rightMargin, 785)  'Inferior
        e.Graphics.DrawLine(penCaneta, leftMargen, 635, rightMargin, 635)  '---Meio
        '---Linhas Verticais
        e.Graphics.DrawLine(penCaneta, leftMargen, 105, leftMargen, 785)  '---Esquerda
        e.Graphics.DrawLine(penCaneta, rightMargin, 105, rightMargin, 785)  '---Direita

        ' lblValor's text is converted to Decimal for the call. If the wording fails inside
        ' NumeroToExtenso, an empty string is returned and nothing visible prints at 810.
        wValorExtenso = NumeroToExtenso((lblValor.Text))
        e.Graphics.DrawString(wValorExtenso, writeFont10, Brushes.Black, leftMargen, 810, New StringFormat())

        stringPageNumber = e.MarginBounds.Height / writeFont10.GetHeight(e.Graphics) - 20

        ' The photo is looked up in the Fotos folder beside the executable, named after the
        ' trimmed key in Funcionarios.TextBox3. If it is absent, Telritro.jpg from the same folder
        ' is used, and if neither exists no image is drawn.
        If System.IO.File.Exists(Application.StartupPath & "\Fotos\" & Trim(Funcionarios.TextBox3.Text) & ".jpg") Then
            ' Using disposes the image right after drawing, which releases the file that
            ' Image.FromFile keeps open; the image is scaled into a fixed 60 by 80 box near the
            ' top left.
            Using img As Image = Image.FromFile(Application.StartupPath & "\Fotos\" & Trim(Funcionarios.TextBox3.Text) & ".jpg")
                e.Graphics.DrawImage(img, 100, 20, 60, 80)
            End Using
        ElseIf System.IO.File.Exists(Application.StartupPath & "\Fotos\Telritro.jpg") Then
            Using img As Image = Image.FromFile(Application.StartupPath & "\Fotos\Telritro.jpg")
                e.Graphics.DrawImage(img, 100, 20, 60, 80)
            End Using
        End If

        ' The bottom rule sits at bottomMargin, and the footer texts start on that same line.
        e.Graphics.DrawLine(penCaneta, leftMargen, bottomMargin, rightMargin, bottomMargin)
        ' Company name on the left, page number 50 units in from the right edge.
        e.Graphics.DrawString(Funcionarios.cmbEmpresa.Text, writeFont8, Brushes.Black, leftMargen, bottomMargin, New StringFormat())
        LinhasTotal += CInt(writeFont10.GetHeight(e.Graphics))
        LinhasTotal += 1
        e.Graphics.DrawString("Pg : " & paginaAtual, writeFont8, Brushes.Black, rightMargin - 50, bottomMargin, New StringFormat())

        ' With HasMorePages False the job ends after this single page.
        paginaAtual += 1
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Computes the payment from the twelve period boxes and the rate fields. Each result is
    ''' written as formatted currency and the next step reads it back with CDbl, so rounding to two
    ''' places carries forward. Example: sales sum 12000, commission 5, base 12, salary 2400, no
    ''' deductions. Valor is 12000 × 0.05 / 12 = 50, the salary share is 2400 / 12 = 200, the third
    ''' is (50 + 200) / 3 = 83.33, and the balance is 333.33.
    ''' </summary>
    Private Sub btnCalcular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcular.Click
        Try
            ' Points become commas so typed values are read as decimal commas by CDbl under the
            ' current culture. txtBase is not converted, and the period boxes already turn a typed
            ' point into a comma in their KeyPress handlers.
            txtComissao.Text = Replace(txtComissao.Text, ".", ",")
            txtVale.Text = Replace(txtVale.Text, ".", ",")
            txtINSS.Text = Replace(txtINSS.Text, ".", ",")
            txtSalario.Text = Replace(txtSalario.Text, ".", ",")

            ' Sum of all twelve periods; dividing by 1 leaves it unchanged.
            lblVendas.Text = FormatCurrency(((CDbl(txtJan.Text) + CDbl(txtFev.Text) + CDbl(txtMar.Text) + CDbl(txtAbr.Text) + CDbl(txtMai.Text) + CDbl(txtJun.Text) _
                        + CDbl(txtJul.Text) + CDbl(txtAgo.Text) + CDbl(txtSet.Text) + CDbl(txtOut.Text) + CDbl(txtNov.Text) + CDbl(txtDez.Text)) / CDbl(1)), 2)
            ' Commission on the summed sales spread over txtBase: sales × percentage / 100 / base.
            lblValCalc.Text = FormatCurrency(((CDbl(lblVendas.Text) * (CDbl(txtComissao.Text) / 100)) / CDbl(txtBase.Text)), 2)
            ' Total deductions, subtracted only in the final balance.
            lblTotDesc.Text = FormatCurrency((CDbl(txtINSS.Text) + CDbl(txtVale.Text)), 2)
            ' One third of the commission share plus salary / base.
            lbl13Fer.Text = FormatCurrency((CDbl(lblValCalc.Text) + (CDbl(txtSalario.Text) / CDbl(txtBase.Text))) / 3, 2)
            ' Net balance: commission share plus salary share plus the third, minus deductions.
            lblValor.Text = FormatCurrency((CDbl(lblValCalc.Text) + (CDbl(txtSalario.Text) / CDbl(txtBase.Text)) + CDbl(lbl13Fer.Text)) - CDbl(lblTotDesc.Text), 2)
        Catch ex As Exception
            ' Any unparsable or empty field lands here. Labels set earlier in the Try keep their
            ' new values, and later ones keep their old values.
            MessageBox.Show("Existem campos com valores incorretos ou nulos", "ATENÇÃO")
        End Try

    End Sub

    ''' <summary>
    ''' Spells a Decimal amount in Portuguese reais and centavos. It splits off the cents, words the
    ''' integer part through getInteger and words the cents through getDecimal. For example, 2341.05
    ''' gives "Dois Mil, Trezentos e Quarenta e Um Reais e Cinco centavos". Exactly 1 takes the
    ''' singular Real, and any exception yields an empty string.
    ''' </summary>
    Public Function NumeroToExtenso(ByVal number As Decimal) As String
        ' Verificando valor zero
        Try
            ' Zero is handled first because getInteger returns an empty string for 0, which would
            ' leave only the currency word.
            If number = 0 Then
                Return "Zero Reais"
            End If

            ' capture decimal places
            Dim decimalNumber As Integer = Convert.ToInt32(Decimal.Round((number - Int(number)) * 100, MidpointRounding.ToEven))

            ' processa a parte inteira
            number = Int(number)

            ' decimalNumber is the fraction times 100 rounded half to even, so 12.345 gives 34.5
            ' and then 34, and number now holds only the integer part. The branches below pick the
            ' singular, cents-only or plural wording.
            If (decimalNumber > 0) Then

                ' Exactly one real takes the singular form.
                If number = 1 Then

                    Return "Um Real e " & getDecimal(decimalNumber) & "centavos"
                ElseIf number = 0 Then

                    ' Amounts under one real print only cents; 0.50 gives "Cinquenta centavos".
                    Return getDecimal(decimalNumber) & "centavos"
                Else
                    ' getInteger's result already ends with a space, so the currency word follows
                    ' directly.
                    Return getInteger(number) & "Reais e " + getDecimal(decimalNumber) & "centavos"
                End If
            Else

                If number = 1 Then

                    Return "Um Real"
                Else
                    ' Whole amounts without cents; 1000 gives "Mil Reais".
                    Return getInteger(number) & "Reais"
                End If
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ' lida com decimais
    Public Function getDecimal(ByVal number As Byte) As String
        ' Words a cents value through two tables. Values 1 to 19 index the first table directly.
        ' Values 20 to 99 take the tens word at number \ 10 − 2, joined by " e " to the units
        ' word, so 47 gives "Quarenta e Sete". Zero and anything above 99 return an empty string.
        Try
            Select Case (number)
                Case 0
                    Return ""

                Case 1 To 19
                    Dim list() As String = {"Um", "Dois", "Três", "Quatro", _
                    "Cinco", "Seis", "Sete", "Oito", "Nove", "Dez", _
                    "Onze", "Doze", "Treze", "Quatorze", "Quinze", _
                    "Dezesseis", "Dezessete", "Dezoito", "Dezenove"}

                    ' The index is number − 1, so 1 maps to "Um" and 19 to "Dezenove".
                    Return (list(number - 1) & " ")

                Case 20 To 99
                    Dim list() As String = {"Vinte", "Trinta", _
                    "Quarenta", "Cinquenta", "Sessenta", "Setenta", _
                    "Oitenta", "Noventa"}

                    ' Round tens take the tens word alone; 30 \ 10 − 2 = 1 gives "Trinta".
                    If (number Mod 10) = 0 Then

                        Return (list((number \ 10) - 2) & " ")
                    Else
                        Return (list((number \ 10) - 2) & " e " & _
                            getDecimal(number Mod 10) & " ")
                    End If

            End Select

            ' Values above 99 fall through the Select to here.
            Return ""
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ' lida com a parte inteira
    Public Function getInteger(ByVal number As Decimal) As String
        ' Words a whole amount by recursion. Below 1000 it uses the units, tens and hundreds
        ' tables. Above that it splits off thousands, millions or billions and words each part
        ' with itself. Parts are joined with " e " when the remainder is 100 or less, and with ",
        ' " otherwise. The fraction is dropped first, and a non-empty result ends in a space.
        Try
            number = Int(number)

            Select Case (number)
                ' Negatives are worded as their absolute value with a leading minus. This case
                ' comes first, so the later ranges only see non-negative numbers.
                Case Is < 0
                    Return "-" & getInteger(-number)
                Case 0
                    Return ""
                Case 1 To 19
                    Dim list() As String = {"Um", "Dois", "Três", "Quatro", _
                    "Cinco", "Seis", "Sete", "Oito", "Nove", "Dez", _
                    "Onze", "Doze", "Treze", "Quatorze", "Quinze", _
                    "Dezesseis", "Dezessete", "Dezoito", "Dezenove"}

                    Return (list(number - 1) & " ")
                Case 20 To 99
                    Dim list() As String = {"Vinte", "Trinta", _
                    "Quarenta", "Cinquenta", "Sessenta", "Setenta", _
                    "Oitenta", "Noventa"}

                    ' Tens and units are joined by " e ", so 73 gives "Setenta e Três".
                    If (number Mod 10) = 0 Then
                        Return (list((number \ 10) - 2) & " ")
                    Else
                        Return (list((number \ 10) - 2) & " e " & _
                            getInteger(number Mod 10))
                    End If
                ' 100 alone is "Cem"; the "Cento" entry is only reached from 101 to 199, so 150
                ' gives "Cento e Cinquenta".
                Case Is = 100
                    Return "Cem "
                Case 101 To 999
                    Dim list() As String = {"Cento", "Duzentos", _
                    "Trezentos", "Quatrocentos", "Quinhentos", _
                    "Seiscentos", "Setecentos", "Oitocentos", _
                    "Novecentos"}

                    ' Round hundreds take the table entry alone; 300 gives index 2, "Trezentos".
                    If (number Mod 100) = 0 Then
                        Return (list((number \ 100) - 1) & " ")
                    Else
                        Return (list(number \ 100 - 1) & " e " & _
                            getInteger(number Mod 100))
                    End If
                ' From 1000 to 1999 the thousand is written "Mil" with no count word. 1050 gives
                ' "Mil e Cinquenta" and 1250 gives "Mil, Duzentos e Cinquenta".
                Case 1000 To 1999
                    Dim rest As Decimal = number Mod 1000

                    If rest = 0 Then
                        Return ("Mil ")
                    ElseIf (rest <= 100) Then
                        Return ("Mil e " & getInteger(number Mod 1000))
                    Else
                        Return ("Mil, " & getInteger(number Mod 1000))
                    End If
                ' The thousands count recurses, so 25000 gives "Vinte e Cinco Mil".
                Case 2000 To 999999
                    Dim rest As Decimal = number Mod 1000

                    ' The remainder picks the joiner: 2100 gives "Dois Mil e Cem", while 2101
                    ' gives "Dois Mil, Cento e Um".
                    If rest = 0 Then
                        Return (getInteger(number \ 1000) + "Mil ")
                    ElseIf (rest <= 100) Then
                        Return (getInteger(number \ 1000) + _
                            "Mil e " + getInteger(number Mod 1000))
                    Else
                        Return (getInteger(number \ 1000) + _
                            "Mil, " + getInteger(number Mod 1000))
                    End If
                ' Below two million the singular Milhão is used. With a remainder, the leading
                ' count comes from getInteger(1), giving "Um Milhão, ..." or "Um Milhão e ...".
                Case 1000000 To 1999999
                    Dim rest As Decimal = number Mod 1000000

                    If rest = 0 Then
                        Return ("Um Milhão ")
                    ElseIf (rest <= 100) Then
                        Return (getInteger(number \ 1000000) + _
                            "Milhão e " + getInteger(number Mod 1000000))
                    Else
                        Return (getInteger(number \ 1000000) + _
                            "Milhão, " + getInteger(number Mod 1000000))
                    End If
                ' From two million up to 999999999 the plural Milhões is used, and the remainder
                ' below a million is worded through the thousands cases.
                Case 2000000 To 999999999
                    Dim rest As Decimal = number Mod 1000000

                    If rest = 0 Then
                        Return (getInteger(number \ 1000000) + "Milhões ")
                    ElseIf (rest <= 100) Then
                        Return (getInteger(number \ 1000000) + _
                            "Milhões e " + getInteger(number Mod 1000000))
                    Else
                        Return (getInteger(number \ 1000000) + _
                            "Milhões, " + getInteger(number Mod 1000000))
                    End If
                ' The same split by 1000000000, with the singular Bilhão below two billion.
                Case 1000000000 To 1999999999
                    Dim rest As Decimal = number Mod 1000000000

                    If rest = 0 Then
                        Return ("Um Bilhão ")
                    ElseIf (rest <= 100) Then
                        Return (getInteger(number \ 1000000000) + _
                            "Bilhão e " + getInteger(number Mod 1000000000))
                    Else
                        Return (getInteger(number \ 1000000000) + _
                            "Bilhão, " + getInteger(number Mod 1000000000))
                    End If
                ' Everything from 2000000000 up reaches Case Else, since negatives were caught
                ' first. The billions count recurses, so large counts are themselves worded in
                ' millions or thousands.
                Case Else
                    Dim rest As Decimal = number Mod 1000000000

                    If rest = 0 Then
                        Return (getInteger(number \ 1000000000) + "Bilhões ")
                    ElseIf (rest <= 100) Then
                        Return (getInteger(number \ 1000000000) + _
                            "Bilhões e " + getInteger(number Mod 1000000000))
                    Else
                        Return (getInteger(number \ 1000000000) + _
                            "Bilhões, " + getInteger(number Mod 1000000000))
                    End If
            End Select

            Return ""
        Catch ex As Exception
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' Filters keys in the first period box and moves focus to txtFev on Enter, marking Enter as
    ''' handled so no newline is typed. A typed point becomes a comma before the other checks, so it
    ''' also obeys the one-comma rule. That rule looks at the whole current text, so a second comma
    ''' is refused even when the existing one is selected.
    ''' </summary>
    Private Sub txtJan_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtJan.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            'Imita a tecla TAB quando pressionar ENTER
            e.Handled = True
            ' Focus moves before the filters below run; Enter is then also replaced by the null
            ' char, since it is not a digit.
            txtFev.Focus()
        End If
        'Troca o ponto pela vírgula
        If e.KeyChar = "."c Then e.KeyChar = ","c
        'Só pode ter 1 vírgula
        If e.KeyChar = ","c And
        (InStr(txtJan.Text, ",") <> 0) Then e.KeyChar = ControlChars.NullChar
        'Só aceita números, Backspace e Vírgula
        If ((e.KeyChar < "0"c) Or
        (e.KeyChar > "9"c)) And
        (e.KeyChar <> ControlChars.Back) And
        (e.KeyChar <> ","c) Then e.KeyChar = ControlChars.NullChar
    End Sub

    ''' <summary>
    ''' Same filter for txtFev; Enter moves on to txtMar.
    ''' </summary>
    Private Sub txtFev_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFev.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            'Imita a tecla TAB quando pressionar ENTER
            e.Handled = True
            txtMar.Focus()
        End If
        'Troca o ponto pela vírgula
        If e.KeyChar = "."c Then e.KeyChar = ","c
        'Só pode ter 1 vírgula
        If e.KeyChar = ","c And
        (InStr(txtFev.Text, ",") <> 0) Then e.KeyChar = ControlChars.NullChar
        'Só aceita números, Backspace e Vírgula
        If ((e.KeyChar < "0"c) Or
        (e.KeyChar > "9"c)) And
        (e.KeyChar <> ControlChars.Back) And
        (e.KeyChar <> ","c) Then e.KeyChar = ControlChars.NullChar
    End Sub
    ''' <summary>
    ''' Same filter for txtMar; Enter moves on to txtAbr.
    ''' </summary>
    Private Sub txtMar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMar.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            'Imita a tecla TAB quando pressionar ENTER
            e.Handled = True
            txtAbr.Focus()
        End If
        'Troca o ponto pela vírgula
        If e.KeyChar = "."c Then e.KeyChar = ","c
        'Só pode ter 1 vírgula
        If e.KeyChar = ","c And
        (InStr(txtMar.Text, ",") <> 0) Then e.KeyChar = ControlChars.NullChar
        'Só aceita números, Backspace e Vírgula
        If ((e.KeyChar < "0"c) Or
        (e.KeyChar > "9"c)) And
        (e.KeyChar <> ControlChars.Back) And
        (e.KeyChar <> ","c) Then e.KeyChar = ControlChars.NullChar
    End Sub
    ''' <summary>
    ''' Same filter for txtAbr; Enter moves on to txtMai.
    ''' </summary>
    Private Sub txtAbr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAbr.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            'Imita a tecla TAB quando pressionar ENTER
            e.Handled = True
            txtMai.Focus()
        End If
        'Troca o ponto pela vírgula
        If e.KeyChar = "."c Then e.KeyChar = ","c
        'Só pode ter 1 vírgula
        If e.KeyChar = ","c And
        (InStr(txtAbr.Text, ",") <> 0) Then e.KeyChar = ControlChars.NullChar
        'Só aceita números, Backspace e Vírgula
        If ((e.KeyChar < "0"c) Or
        (e.KeyChar > "9"c)) And
        (e.KeyChar <> ControlChars.Back) And
        (e.KeyChar <> ","c) Then e.KeyChar = ControlChars.NullChar
    End Sub
    ''' <summary>
    ''' Same filter for txtMai; Enter moves on to txtJun.
    ''' </summary>
    Private Sub txtMai_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMai.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            'Imita a tecla TAB quando pressionar ENTER
            e.Handled = True
            txtJun.Focus()
        End If
        'Troca o ponto pela vírgula
        If e.KeyChar = "."c Then e.KeyChar = ","c
        'Só pode ter 1 vírgula
        If e.KeyChar = ","c And
        (InStr(txtMai.Text, ",") <> 0) Then e.KeyChar = ControlChars.NullChar
        'Só aceita números, Backspace e Vírgula
        If ((e.KeyChar < "0"c) Or
        (e.KeyChar > "9"c)) And
        (e.KeyChar <> ControlChars.Back) And
        (e.KeyChar <> ","c) Then e.KeyChar = ControlChars.NullChar
    End Sub

    ''' <summary>
    ''' Same filter for txtJun; Enter moves on to txtJul.
    ''' </summary>
    Private Sub txtJun_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtJun.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            'Imita a tecla TAB quando pressionar ENTER
            e.Handled = True
            txtJul.Focus()
        End If
        'Troca o ponto pela vírgula
        If e.KeyChar = "."c Then e.KeyChar = ","c
        'Só pode ter 1 vírgula
        If e.KeyChar = ","c And
        (InStr(txtJun.Text, ",") <> 0) Then e.KeyChar = ControlChars.NullChar
        'Só aceita números, Backspace e Vírgula
        If ((e.KeyChar < "0"c) Or
        (e.KeyChar > "9"c)) And
        (e.KeyChar <> ControlChars.Back) And
        (e.KeyChar <> ","c) Then e.KeyChar = ControlChars.NullChar
    End Sub
    ''' <summary>
    ''' Same filter for txtJul; Enter moves on to txtAgo.
    ''' </summary>
    Private Sub txtJul_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtJul.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            'Imita a tecla TAB quando pressionar ENTER
            e.Handled = True
            txtAgo.Focus()
        End If
        'Troca o ponto pela vírgula
        If e.KeyChar = "."c Then e.KeyChar = ","c
        'Só pode ter 1 vírgula
        If e.KeyChar = ","c And
        (InStr(txtJul.Text, ",") <> 0) Then e.KeyChar = ControlChars.NullChar
        'Só aceita números, Backspace e Vírgula
        If ((e.KeyChar < "0"c) Or
        (e.KeyChar > "9"c)) And
        (e.KeyChar <> ControlChars.Back) And
        (e.KeyChar <> ","c) Then e.KeyChar = ControlChars.NullChar
    End Sub
    ''' <summary>
    ''' Same filter for txtAgo; Enter moves on to txtSet.
    ''' </summary>
    Private Sub txtAgo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAgo.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            'Imita a tecla TAB quando pressionar ENTER
            e.Handled = True
            txtSet.Focus()
        End If
        'Troca o ponto pela vírgula
        If e.KeyChar = "."c Then e.KeyChar = ","c
        'Só pode ter 1 vírgula
        If e.KeyChar = ","c And
        (InStr(txtAgo.Text, ",") <> 0) Then e.KeyChar = ControlChars.NullChar
        'Só aceita números, Backspace e Vírgula
        If ((e.KeyChar < "0"c) Or
        (e.KeyChar > "9"c)) And
        (e.KeyChar <> ControlChars.Back) And
        (e.KeyChar <> ","c) Then e.KeyChar = ControlChars.NullChar
    End Sub
    ''' <summary>
    ''' Same filter for txtSet; Enter moves on to txtOut.
    ''' </summary>
    Private Sub txtSet_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSet.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            'Imita a tecla TAB quando pressionar ENTER
            e.Handled = True
            txtOut.Focus()
        End If
        'Troca o ponto pela vírgula
        If e.KeyChar = "."c Then e.KeyChar = ","c
        'Só pode ter 1 vírgula
        If e.KeyChar = ","c And
        (InStr(txtSet.Text, ",") <> 0) Then e.KeyChar = ControlChars.NullChar
        'Só aceita números, Backspace e Vírgula
        If ((e.KeyChar < "0"c) Or
        (e.KeyChar > "9"c)) And
        (e.KeyChar <> ControlChars.Back) And
        (e.KeyChar <> ","c) Then e.KeyChar = ControlChars.NullChar
    End Sub
    ''' <summary>
    ''' Same filter for txtOut; Enter moves on to txtNov.
    ''' </summary>
    Private Sub txtOut_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOut.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            'Imita a tecla TAB quando pressionar ENTER
            e.Handled = True
            txtNov.Focus()
        End If
        'Troca o ponto pela vírgula
        If e.KeyChar = "."c Then e.KeyChar = ","c
        'Só pode ter 1 vírgula
        If e.KeyChar = ","c And
        (InStr(txtOut.Text, ",") <> 0) Then e.KeyChar = ControlChars.NullChar
        'Só aceita números, Backspace e Vírgula
        If ((e.KeyChar < "0"c) Or
        (e.KeyChar > "9"c)) And
        (e.KeyChar <> ControlChars.Back) And
        (e.KeyChar <> ","c) Then e.KeyChar = ControlChars.NullChar
    End Sub
    ''' <summary>
    ''' Same filter for txtNov; Enter moves on to txtDez.
    ''' </summary>
    Private Sub txtNov_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNov.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            'Imita a tecla TAB quando pressionar ENTER
            e.Handled = True
            txtDez.Focus()
        End If
        'Troca o ponto pela vírgula
        If e.KeyChar = "."c Then e.KeyChar = ","c
        'Só pode ter 1 vírgula
        If e.KeyChar = ","c And
        (InStr(txtNov.Text, ",") <> 0) Then e.KeyChar = ControlChars.NullChar
        'Só aceita números, Backspace e Vírgula
        If ((e.KeyChar < "0"c) Or
        (e.KeyChar > "9"c)) And
        (e.KeyChar <> ControlChars.Back) And
        (e.KeyChar <> ","c) Then e.KeyChar = ControlChars.NullChar
    End Sub
    ''' <summary>
    ''' Last box in the chain: Enter moves focus to btnCalcular, so typing through all twelve
    ''' periods ends on the calculate button.
    ''' </summary>
    Private Sub txtDez_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDez.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            'Imita a tecla TAB quando pressionar ENTER
            e.Handled = True
            btnCalcular.Focus()
        End If
        'Troca o ponto pela vírgula
        If e.KeyChar = "."c Then e.KeyChar = ","c
        'Só pode ter 1 vírgula
        If e.KeyChar = ","c And
        (InStr(txtDez.Text, ",") <> 0) Then e.KeyChar = ControlChars.NullChar
        'Só aceita números, Backspace e Vírgula
        If ((e.KeyChar < "0"c) Or
        (e.KeyChar > "9"c)) And
        (e.KeyChar <> ControlChars.Back) And
        (e.KeyChar <> ","c) Then e.KeyChar = ControlChars.NullChar
    End Sub
End Class
