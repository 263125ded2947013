' Drives the real frmShiso, shown on screen, through its own boxes and buttons.
Public Class FormTests
  Private Shared Function Open() As frmShiso
    Dim f As New frmShiso()
    f.Show()
    Application.DoEvents()
    Return f
  End Function

  Private Shared Function Box(ByVal f As Form, ByVal name As String) As TextBox
    ' The string indexer searches only the form's direct children by Name, so a misspelt or nested
    ' box gives Nothing and the caller's next member access fails.
    Return CType(f.Controls(name), TextBox)
  End Function

  Private Shared Function Button(ByVal f As Form, ByVal name As String) As Button
    Return CType(f.Controls(name), Button)
  End Function

  ' Fills txtInp1 to txtInp5 in turn and clicks 計算.
  Private Shared Function Solve(ByVal f As Form, ByVal ParamArray values() As String) As String()
    ' Exactly the first five values are used, so fewer than five throws IndexOutOfRangeException.
    For i As Integer = 0 To 4
      Box(f, "txtInp" & (i + 1)).Text = values(i)
    Next
    Button(f, "Button1").PerformClick()
    Dim text As String = Box(f, "txtOut1").Text
    ' Split on an empty string would give one empty element, so an empty array is returned instead
    ' and a run with no answer reads as Assert.Empty.
    If text = "" Then Return New String() {}
    ' Each expression sits on its own line, separated by CR LF.
    Return Split(text, vbNewLine)
  End Function

  ' Raises a key through the control's own OnKeyPress and tells whether a handler refused it.
  Private Shared Function RaiseKeyPress(ByVal target As Control, ByVal key As Char) As Boolean
    Dim e As New KeyPressEventArgs(key)
    ' OnKeyPress is protected, so it is reached by reflection; it raises KeyPress, and any handler
    ' may set Handled on the same args object.
    GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
      .Invoke(target, New Object() {e})
    Return e.Handled
  End Function

  <Fact>
  Public Sub SolveListsEachDistinctExpressionOnceWithItsCount()
    Using f As frmShiso = Open()
      Dim lines() As String = Solve(f, "1", "2", "3", "4", "24")
      Assert.NotEmpty(lines)
      ' Comparing the count with the count after Distinct proves no expression is listed twice.
      Assert.Equal(lines.Length, lines.Distinct().Count())
      Assert.Contains("1*2*3*4", lines)
      Assert.Equal(lines.Length & "通り", Box(f, "txtOut2").Text)
      ' A finished solve leaves Button1 disabled, which is why the other tests click Button2
      ' before solving again.
      Assert.False(Button(f, "Button1").Enabled)
    End Using
  End Sub

  <Fact>
  Public Sub SolveFindsATargetReachedThroughAFraction()
    Using f As frmShiso = Open()
      Assert.Contains("8/(3-(8/3))", Solve(f, "3", "3", "8", "8", "24"))
      ' Button2 re-enables Button1 (see ClearEmptiesTheBoxes), so the second Solve below actually
      ' runs.
      Button(f, "Button2").PerformClick()
      ' 9/(9/7) comes out a hair under 7 in floating point.
      Assert.Contains("9/(9/7)-6", Solve(f, "6", "7", "9", "9", "1"))
    End Using
  End Sub

  <Fact>
  Public Sub SolveWithNoSolutionSaysSo()
    Using f As frmShiso = Open()
      Assert.Empty(Solve(f, "1", "1", "1", "1", "99"))
      Assert.Equal("解なし", Box(f, "txtOut2").Text)
    End Using
  End Sub

  <Fact>
  Public Sub SolveDropsDivisionsByZeroAndListsTheRest()
    Using f As frmShiso = Open()
      Dim lines() As String = Solve(f, "0", "1", "1", "2", "2")
      Assert.Contains("0+1*1*2", lines)
      Assert.DoesNotContain(lines, Function(l) l.Contains("/(1-1)"))
      Assert.Equal(lines.Length & "通り", Box(f, "txtOut2").Text)
      Button(f, "Button2").PerformClick()
      ' 9/(9/0) is 9/Infinity, which is 0 in floating point.
      Assert.DoesNotContain("9/(9/(7-7))", Solve(f, "7", "7", "9", "9", "0"))
    End Using
  End Sub

  <Fact>
  Public Sub SolveWithAnEmptyBoxShowsItsMessageAndComputesNothing()
    Using f As frmShiso = Open()
      Dim message As String = Nothing
      ' The message box is modal: a timer ticking inside its loop reads its text and closes it.
      Using timer As New Timer() With {.Interval = 100}
        ' The tick closes the first open form other than f and stops the timer, so the message box
        ' is closed only once.
        AddHandler timer.Tick,
          Sub()
            For Each open As Form In Application.OpenForms
              If open IsNot f Then
                ' msgbox_text is a non-public field of the message box form, read by reflection to
                ' get its text.
                message = open.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(open)
                timer.Stop()
                open.Close()
                Exit For
              End If
            Next
          End Sub
        timer.Start()
        ' Solve blocks inside the modal loop until the tick closes the box, then returns.
        Solve(f, "1", "2", "", "4", "24")
      End Using
      Assert.Equal("３つ目の数値を入力して下さい。", message)
      ' An empty count box and a still-enabled Button1 show that no search ran.
      Assert.Equal("", Box(f, "txtOut2").Text)
      Assert.True(Button(f, "Button1").Enabled)
    End Using
  End Sub

  <Fact>
  Public Sub ClearEmptiesTheBoxesAndTheNextSolveStartsAfresh()
    Using f As frmShiso = Open()
      Solve(f, "1", "2", "3", "4", "24")
      Button(f, "Button2").PerformClick()
      For Each name As String In {"txtInp1", "txtInp2", "txtInp3", "txtInp4", "txtInp5", "txtOut1", "txtOut2"}
        Assert.Equal("", Box(f, name).Text)
      Next
      Assert.True(Button(f, "Button1").Enabled)
      Dim lines() As String = Solve(f, "1", "1", "1", "1", "4")
      ' The old 1*2*3*4 must not survive Button2 into the new list.
      Assert.DoesNotContain("1*2*3*4", lines)
      Assert.Equal(lines.Length & "通り", Box(f, "txtOut2").Text)
    End Using
  End Sub

  <Fact>
  Public Sub EndClosesTheWindow()
    Using f As frmShiso = Open()
      Button(f, "Button3").PerformClick()
      ' Button3 leaves the form hidden, but Using still disposes it.
      Assert.False(f.Visible)
    End Using
  End Sub

  <Fact>
  Public Sub AFullBoxMovesTheFocusOn()
    Using f As frmShiso = Open()
      Box(f, "txtInp1").Focus()
      Box(f, "txtInp1").Text = "1"
      ' Typing one character into a box moves focus to the next, e.g. txtInp4 to txtInp5.
      Assert.Same(Box(f, "txtInp2"), f.ActiveControl)
      Box(f, "txtInp4").Text = "4"
      Assert.Same(Box(f, "txtInp5"), f.ActiveControl)
    End Using
  End Sub

  <Fact>
  Public Sub EnterMovesTheFocusOn()
    Using f As frmShiso = Open()
      Box(f, "txtInp2").Focus()
      ' The key is raised on the form itself, not on the focused box.
      RaiseKeyPress(f, ChrW(Keys.Enter))
      Assert.Same(Box(f, "txtInp3"), f.ActiveControl)
    End Using
  End Sub

  <Fact>
  Public Sub InputBoxesTakeDigitsOnly()
    Using f As frmShiso = Open()
      ' Handled True means the box refused the key: a letter is refused, a digit is not.
      Assert.True(RaiseKeyPress(Box(f, "txtInp1"), "a"c))
      Assert.False(RaiseKeyPress(Box(f, "txtInp1"), "7"c))
      ' txtOut1 refuses nothing, even a letter.
      Assert.False(RaiseKeyPress(Box(f, "txtOut1"), "a"c))
    End Using
  End Sub
End Class
