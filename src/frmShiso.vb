' Searches for arithmetic expressions that combine four entered whole numbers into a fifth target
' value, and lists each distinct one found. Button1_Click checks the five boxes, then loads each
' of 24 orderings of the numbers into the fields a to d and, for every triple of operators, asks
' Jyu_CK for five bracket layouts. Jyu_CK writes the expression into Shiki, evaluates it with the
' shared JScript engine, and appends a new match to Solutions while counting it in SolutionCount.
' Form1_Load must run first, because it fills the operator array and defines the nz helper that
' evaluation uses. Button2_Click clears those results for the next search.
Imports Microsoft.JScript.Vsa

Public Class frmShiso

  ' 定数宣言
    ' 順番 
    Private Const CNS_JYUNBAN As String = _
        "123412431324134214231432213421432314234124132431312431423214324134123421412341324213423143124321"
    ' 式中のメッセージ
    Private Const CNS_MSG1 As String = "つ目の"
    Private Const CNS_MSG2 As String = "数値を入力して下さい。"
  '---------------------------------------------------------
  ' 変数 
    ' 式中の動的合成メッセージ
    Private SolutionCount As Int32     ' 式中のMsg
    ' 結果 
    Private Solutions() As String
    ' 式Array
    Private _ve As VsaEngine = VsaEngine.CreateEngine()  ' Jscriptを使用
    ''' <summary>
    ''' Button1_Click's nested loops index p by j, k and m. The engine in _ve lives as long as the
    ''' form, so nz, defined once in Form1_Load, stays callable in every later evaluation.
    ''' </summary>
    Private p(3) As String
    ' 入力値Array
    Private Digits(3) As Int32
  '---------------------------------------------------------
  ' 変数(クラス変数の為、Byval制御が必要！！)
    ' 数式文字用
    Private Shiki As String
    ' 格納数字
    Private Target As Decimal
  '===========================================================
    ' 作成した計算式の正誤及び、各数字の順番
    Private a As Int32
    Private b As Int32
    Private c As Int32
    Private d As Int32

  <STAThread()> _
  Public Shared Sub Main()
    Try
      Application.EnableVisualStyles()
      ' Any exception that escapes the form's message loop is shown as text in a message box.
      Application.Run(New frmShiso())
    Catch ex As Exception
      MessageBox.Show(ex.ToString())
    End Try
  End Sub

  Private Sub Form1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
    ' ENTERキ－が押された場合にフォーカスを移動する
    If Asc(e.KeyChar) = Keys.Enter Then
      '他のコントロールにフォーカスを移動
      ' 次のControlへ移す
      e.Handled = True      ' キーメッセージを捨てる 
      ' Enter acts like Tab: focus moves to the next control in tab order.
      Me.SelectNextControl(Me.ActiveControl, True, True, False, True)
    End If
  End Sub

  Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' ***Button,TextBoxにコントロール以外が押された場合の色を決定
    Dim ctl As Control

    ' Only boxes whose names do not start with txtOut get select-all on entry, digit filtering and
    ' auto-advance; the output boxes keep their default behaviour.
    For Each ctl In Me.Controls
      Select Case TypeName(ctl)
        Case "TextBox"
          Dim txt As TextBox = CType(ctl, TextBox)
          If txt.Name.Substring(0, 6).Equals("txtOut") Then
            Continue For ' TextBox制御を回避する
          End If
          AddHandler txt.Enter, AddressOf subEnter
          AddHandler txt.KeyPress, AddressOf subKeyPress
          AddHandler txt.TextChanged, AddressOf subTextchange
        Case "Button"
          Dim but As Button = CType(ctl, Button)
          but.FlatStyle = FlatStyle.System
      End Select
    Next ctl

    ' クラス変数Int
    SolutionCount = 0
    ' Jyu_CK receives these symbols as they are and pastes them into the JScript text, so they
    ' must be valid JScript operators.
    p(0) = "+"
    p(1) = "-"
    p(2) = "*"
    p(3) = "/"
    ' Jyu_CK sends each bracketed divisor through nz, which throws when it is zero.
    Microsoft.JScript.Eval.JScriptEvaluate("function nz(x){if(x==0)throw 0;return x}", _ve)
  End Sub 'Form1_Load

  Private Sub subEnter(ByVal sender As Object, ByVal e As System.EventArgs)
    CType(sender, TextBox).SelectAll()
  End Sub

  Private Sub subDelCaret(ByVal sender As Object, ByVal e As System.EventArgs)
    ' キャレットを消す
    Me.ActiveControl = Nothing
  End Sub

  Private Sub subTextchange(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim txt As TextBox = CType(sender, TextBox)
    With txt
      ' A full box advances focus to the next control in tab order.
      If .Text.Length = .MaxLength Then
        '他のコントロールにフォーカスを移動
        Me.SelectNextControl(txt, True, True, False, True)
      End If
    End With
  End Sub

  Private Sub subKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
    ' Control characters such as Backspace still pass, so typing can put only unsigned whole
    ' numbers in the input boxes.
    If Char.IsDigit(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False Then
      ' 数字以外は、入力を受付けない
      e.Handled = True
    End If
  End Sub

  ' ***main計算処理各取り出し部+++++++++++++++++++++++++++++++++++++++++++++++++
  Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
    ' 最初に引数の値が入力されているかをCheck
    If Not IsNumeric(txtInp1.Text) Then
      MsgBox("１" & CNS_MSG1 & CNS_MSG2)
      Exit Sub
    ElseIf Not IsNumeric(txtInp2.Text) Then
      MsgBox("２" & CNS_MSG1 & CNS_MSG2)
      Exit Sub
    ElseIf Not IsNumeric(txtInp3.Text) Then
      MsgBox("３" & CNS_MSG1 & CNS_MSG2)
      Exit Sub
    ElseIf Not IsNumeric(txtInp4.Text) Then
      MsgBox("４" & CNS_MSG1 & CNS_MSG2)
      Exit Sub
    ElseIf Not IsNumeric(txtInp5.Text) Then
      MsgBox("答えとなる" & CNS_MSG2)
      Exit Sub
    End If
    ' 各内容を取り出す
    Digits(0) = txtInp1.Text
    Digits(1) = txtInp2.Text
    Digits(2) = txtInp3.Text
    Digits(3) = txtInp4.Text
    Target = txtInp5.Text

    ' 例えば 1,2,3,4の数字順が123412431324134214231432 以降のそれぞれの数字は無くても同じ為、Count-=4
    ' 後、他の例 2,3,1,4の順が存在し1,231,432だけで答えが有った場合、後のはすでに名称と計算されている為
    Dim i As Int32
    i = 0
    ' i goes 0, 4, … 92, which gives 24 passes. Each pass reads one group of four characters from
    ' CNS_JYUNBAN, and each digit 1 to 4 picks an entry of Digits. For example, the group 2143
    ' sets a, b, c, d to Digits(1), Digits(0), Digits(3), Digits(2).
    Do
      ' 順番内容をカスタマイズ
      a = Digits(CInt(CNS_JYUNBAN.Substring(i + 0, 1)) - 1) ' 1
      b = Digits(CInt(CNS_JYUNBAN.Substring(i + 1, 1)) - 1) ' 2 
      c = Digits(CInt(CNS_JYUNBAN.Substring(i + 2, 1)) - 1) ' 3
      d = Digits(CInt(CNS_JYUNBAN.Substring(i + 3, 1)) - 1) ' 4
      ' 符号内容を取り出す
      Dim j As Int32
      Dim k As Int32
      Dim m As Int32
      ' 4 × 4 × 4 operator triples times 5 layouts gives 320 expressions per ordering, 7,680 per
      ' search.
      For j = 0 To 3
        For k = 0 To 3
          For m = 0 To 3
            Call Jyu_CK(1, p(j), p(k), p(m))
            Call Jyu_CK(2, p(j), p(k), p(m))
            Call Jyu_CK(3, p(j), p(k), p(m))
            Call Jyu_CK(4, p(j), p(k), p(m))
            Call Jyu_CK(5, p(j), p(k), p(m))
          Next m
        Next k
      Next j
      i = i + 4
    Loop While i < 93
    '
    Dim ret As String
    If SolutionCount <> 0 Then
      ret = SolutionCount & "通り"
    Else
      ret = "解なし"
    End If

    ' Solutions stays Nothing when no expression matched.
    If Solutions Is Nothing Then
      Me.txtOut1.Text = ""
    Else
      ' Each matching expression goes on its own line in the order it was found.
      Me.txtOut1.Text = Join(Solutions, vbNewLine)
    End If
    Me.txtOut2.Text = ret
    ' Button1 stays disabled until Button2_Click, which clears the inputs, outputs and stored
    ' solutions left by this run.
    Button1.Enabled = False
  End Sub

  Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
    ' ***Button,TextBoxをリセット
    Dim ctl As Control

    For Each ctl In Me.Controls
      Select Case TypeName(ctl)
        Case "TextBox"
          ctl.Text = Nothing
      End Select
    Next ctl
    ' 最初から性格のcontrolを使用
    ' TextBox Buttonのプロパティを設定しなおす
    Button1.Enabled = True
    Button2.Enabled = False
    Button3.Enabled = False

    Button2.Enabled = True
    Button3.Enabled = True
    ' クラス変数Int
    SolutionCount = 0
    ' Jyu_CK only appends to Solutions, so without this reset the next search would add to the old
    ' list and count.
    Solutions = Nothing
  End Sub

  Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
    Me.Close()
  End Sub
  ' 式中の文章を合成
  Private Sub Jyu_CK(ByVal p_Pattern As Byte, ByVal KG1 As String, ByVal KG2 As String, _
                    ByVal KG3 As String)
    ' 起こりうる式
    Select Case p_Pattern
      ' Each pattern fixes which pair is combined first. Pattern 1 is (a,b) then c then d, and 2
      ' puts (b,c) in the middle. Pattern 3 pairs (a,b) with (c,d), 4 nests (b,c) then d after a,
      ' and 5 nests (c,d) then b after a. Brackets are added only for the operator combinations
      ' these tests name.
      Case 1
        ' Example: a=1, b=2, c=3, d=4 with +, *, -. The first test gives (1+2) because + is
        ' neither * nor / and * is neither + nor -. The second test, true because KG2 is *,
        ' appends *3-4, so Shiki is (1+2)*3-4, which evaluates to 5.
        Shiki = a & KG1 & b
        ' (100/(100/10))
        ' a/b = 1
        ' 以上2つの項目が存在する場合、カッコで    *//
        If Not (KG1 = "*" Or KG1 = "/" Or KG2 = "+" Or KG2 = "-") Then
          Shiki = "(" & Shiki & ")"
        End If
        ' c*dは優先順位高い式が前にあっても＋and-である場合カッコで囲む
        If KG2 = "*" Or KG2 = "/" Or KG3 = "+" Or KG3 = "-" Then
          Shiki = Shiki & KG2 & c & KG3 & d
        Else
          Shiki = "(" & Shiki & KG2 & c & ")" & KG3 & d
        End If
      Case 2
        Shiki = b & KG2 & c
        If KG2 = "*" Or KG1 = "+" Then
        ' 通常は[＊]の次の[例]
        Else
          Shiki = "(" & Shiki & ")"
        End If
        If KG1 = "*" Or KG1 = "/" Or KG3 = "+" Or KG3 = "-" Then
          Shiki = a & KG1 & Shiki & KG3 & d
        Else
          Shiki = "(" & a & KG1 & Shiki & ")" & KG3 & d
        End If
      Case 3
        ' 4
        ' １パターン目   (((10*10)-10)/10)
        ' (a*b)
        Shiki = a & KG1 & b
        If Not (KG1 = "*" Or KG1 = "/" Or KG2 = "+" Or KG2 = "-") Then
          Shiki = "(" & Shiki & ")"
        End If
        ' ここでのa,b*c,dの結果は数値となるため、同じと判断される。パターン４とある
        ' + ++, * +*, +/
        ' - -*, * *-, -/, /,
        If (KG2 = "+" And (KG3 = "+" Or KG3 = "*" Or KG3 = "/")) Or ((KG2 = "-" Or KG2 = "*") And (KG3 = "*" Or KG3 = "/")) Then
          Shiki = Shiki & KG2 & c & KG3 & d
        Else
          Shiki = Shiki & KG2 & "(" & c & KG3 & d & ")"
        End If
      Case 4
        ' (1*((2-3)+4))
        ' +-パターン
        ' +.. *+, *-, *., /, ... -., -+, -.
        Shiki = b & KG2 & c
        ' ()の囲み方
        If KG2 = "*" Or KG2 = "/" Or KG3 = "+" Or KG3 = "-" Then
        Else
          Shiki = "(" & Shiki & ")"
        End If
        If (KG1 = "+" And (KG3 = "+" Or KG3 = "*" Or KG3 = "/")) Or ((KG1 = "-" Or KG1 = "*") And (KG3 = "*" Or KG3 = "/")) Then
          Shiki = a & KG1 & Shiki & KG3 & d
        Else
          Shiki = a & KG1 & "(" & Shiki & KG3 & d & ")"
        End If
      Case 5
        Shiki = c & KG3 & d
        If KG3 = "*" Or KG2 = "+" Then
        Else
          Shiki = "(" & Shiki & ")"
        End If
        If (KG1 = "+" And (KG2 = "+" Or KG2 = "*" Or KG2 = "/")) Or ((KG1 = "-" Or KG1 = "*") And (KG2 = "*" Or KG2 = "/")) Then
          Shiki = a & KG1 & b & KG2 & Shiki
        Else
          Shiki = a & KG1 & "(" & b & KG2 & Shiki & ")"
        End If
    End Select
    ' 計算式の式が存在している時だけ処理
    Try
      ' A literal "/0" is screened out here, and a bracketed divisor goes through nz (Form1_Load),
      ' which throws when it is zero. Any other Eval or CDec failure, such as a result of Infinity
      ' or NaN, lands in the Catch and that expression is dropped without notice.
      If InStr(Shiki, "/0") <= 0 Then
        ' Eval（文字式計算） str=>Dec. Rounding to 10 places drops the floating-point error of steps
        ' such as 9/7, which would otherwise keep an exact solution off the target.
        If Target = Math.Round(CDec(Microsoft.JScript.Eval.JScriptEvaluate(Shiki.Replace("/(", "/nz("), _ve)), 10) Then
        ' 複数のところでCheck
          If SolutionCount <> 0 Then
            Dim i As Int32
            ' Repeated input numbers make different orderings build the same text. For inputs
            ' 2,2,3,4, the orders 1234 and 2134 both start with 2,2. Comparing the strings keeps a
            ' single copy, so SolutionCount counts distinct expressions.
            For i = 0 To SolutionCount - 1
              If Solutions(i) = Shiki Then
                GoTo lblEnd
              End If
            Next i
          End If
          ' The array grows by one per new match, so SolutionCount always equals its length.
          ReDim Preserve Solutions(SolutionCount)
          Solutions(SolutionCount) = Shiki
          SolutionCount = SolutionCount + 1
        End If
      End If
    Catch ex As Exception
      GoTo lblEnd
    End Try
lblEnd:
  End Sub

End Class 'Form1
