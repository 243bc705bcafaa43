' Displays a 3D view of dies, pads, attach segments, rings, bond pads and wires, which it reads
' from shared arrays such as DieDat, PadDat, RingDat, DapDat and StitchDat. BuildCube compiles all
' of this geometry into one OpenGL display list, m_Cube, dividing every coordinate by the scale
' factor ZSF that ZAll derives from the picture size. The VP Paint handler replays that list under
' a perspective camera placed Zoff units away, applying the pan offsets and rotations that mouse
' drags set. Settings travel as "NAME=value" text: RunKmd applies incoming settings, and the event
' handlers write outgoing ones into the KMD textbox. When ForceUpdate is set, the next activation
' reloads the data and rebuilds the list.
Imports OpenTK
Imports OpenTK.Graphics
Imports OpenTK.Graphics.OpenGL

Public Class ViewLIQ
  ''' <summary>
  ''' Set on a left-button press and cleared on mouse up; MouseMove changes the view only while this
  ''' is true.
  ''' </summary>
  Public MouseIsDown As Boolean = False
  ''' <summary>
  ''' Window bounds as integers; RunKmd fills DVLoc, and View_Load applies it.
  ''' </summary>
  Structure FrmLoc
    Dim Top As Integer
    Dim Left As Integer
    Dim Height As Integer
    Dim Width As Integer
  End Structure
  ''' <summary>
  ''' Stays true until the first activation, which resets the view once through ZAll; later
  ''' activations keep the user's pan and zoom.
  ''' </summary>
  Public Loading As Boolean = True
  Public KMD As TextBox
  Public DVLoc As FrmLoc
  Public DVOnTop As Boolean = False
  Public DVMouseWheel As Boolean = False
  ''' <summary>
  ''' Chosen at mouse down: true when the press falls outside the central box, so the drag rotates;
  ''' false inside it, so the drag pans.
  ''' </summary>
  Dim Mrot As Boolean = False
  ''' <summary>
  ''' True when the press is in the upper half of VP; it flips the sign of the RotZ change so a
  ''' horizontal drag turns the model the same way on either side.
  ''' </summary>
  Dim Mbc As Boolean = False
  ''' <summary>
  ''' Pan offsets in scaled model units, applied by GL.Translate in Paint and reset to zero by ZAll.
  ''' </summary>
  Dim toffx As Double = 0
  Dim toffy As Double = 0
  Public LightPos(3), SpecRef(3) As Double
  Public Diffuse(3) As Integer
  Public Ambient(3) As Double
  Public R, B, G As Integer
  Dim Black As System.Drawing.Color = Color.Black
  Dim Green As System.Drawing.Color = Color.Green
  Dim Blue As System.Drawing.Color = Color.Blue
  Dim DarkBlue As System.Drawing.Color = Color.DarkBlue
  Dim Cyan As System.Drawing.Color = Color.Cyan
  Dim LightCyan As System.Drawing.Color = Color.LightCyan
  Dim DarkCyan As System.Drawing.Color = Color.DarkCyan
  Dim Red As System.Drawing.Color = Color.Red
  Dim Yellow As System.Drawing.Color = Color.Yellow
  Dim Magenta As System.Drawing.Color = Color.Magenta
  Dim White As System.Drawing.Color = Color.White
  Dim LightGray As System.Drawing.Color = Color.LightGray
  Dim Gray As System.Drawing.Color = Color.Gray
  Dim DarkGray As System.Drawing.Color = Color.DarkGray

  ''' <summary>
  ''' Stores the textbox on the VLIQ instance. Handlers later write "NAME=value" messages into its
  ''' Text.
  ''' </summary>
  Function SetKmd(ByRef Kmd As TextBox) As Boolean
    VLIQ.KMD = Kmd
  End Function
  ''' <summary>
  ''' Splits "NAME=value" through SplitStr into tmps2, upper-cases the name and applies it. For
  ''' example, "DVTOP=120" sets VLIQ.DVLoc.Top to 120. Val turns a non-numeric value into 0. DVONTOP
  ''' and DVMOUSEWHEEL convert the text implicitly to Boolean, so they expect "True" or "False".
  ''' Some names set the stored location of other forms (WBSU, DXFX). DVVISIBLE returns the current
  ''' visibility; every other name, known or not, returns True.
  ''' </summary>
  Function RunKmd(ByVal kmd As String) As Boolean
    SplitStr(kmd, "=")
    Dim dval As Integer = Val(tmps2(1))
    Select Case UCase$(tmps2(0))
      Case "DVONTOP"
        VLIQ.DVOnTop = tmps2(1)
      Case "DVMOUSEWHEEL"
        VLIQ.DVMouseWheel = tmps2(1)
      Case "DVTOP"
        VLIQ.DVLoc.Top = dval
      Case "DVLEFT"
        VLIQ.DVLoc.Left = dval
      Case "DVHEIGHT"
        VLIQ.DVLoc.Height = dval
      Case "DVWIDTH"
        VLIQ.DVLoc.Width = dval
      Case "WBTOP"
        WBSU.WBLoc.Top = dval
      Case "WBLEFT"
        WBSU.WBLoc.Left = dval
      Case "DXFTOP"
        DXFX.DXFLoc.Top = dval
      Case "DXFLEFT"
        DXFX.DXFLoc.Left = dval
      Case "DVSHOWMAIN"
        If Me.Visible = False Then Me.Visible = True
        Me.BringToFront()
      Case "DVVISIBLE"
        Return Me.Visible
      Case "DVHIDE"
        Me.Close()
    End Select
    Return True
  End Function
  Private Sub ViewLIQ_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    ' LoadLIQ must run before BuildCube, because BuildCube reads the arrays that loading fills.
    If ForceUpdate = True Then
      LoadLIQ(AppPath)
      BuildCube(False)
      ForceUpdate = False
    End If
    If Loading = True Then
      ZAll()
      Loading = False
    End If
    UpdateDisp()
  End Sub
  Private Sub ViewLIQ_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    ' The window returns to Normal before ViewActive is cleared, so the bounds reported afterward
    ' are the normal ones rather than minimized or maximized ones.
    If Me.WindowState <> FormWindowState.Normal Then Me.WindowState = FormWindowState.Normal
    WBSUActive = False
    ViewActive = False
    ' Unless the application is ending, the close is cancelled and the form only hides, so the
    ' form instance and its GL control survive to be shown again. A log message is posted through
    ' KMD.
    If EndAP = False Then
      e.Cancel = True
      Me.Hide()
      VLIQ.KMD.Text = "LOG=3DViewCancel" & vbCrLf
    End If
  End Sub
  Private Sub View_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    ' The saved bounds are used only when both Top and Left are non-zero; a window saved at
    ' exactly 0 on either axis opens at its default start position.
    If DVLoc.Top <> 0 And DVLoc.Left <> 0 Then
      Me.StartPosition = FormStartPosition.Manual
      Me.Top = DVLoc.Top
      Me.Left = DVLoc.Left
      Me.Width = DVLoc.Width
      Me.Height = DVLoc.Height
    End If
    Me.TopMost = DVOnTop
    UpdateDisp()
    ' Clamps the size after restoring the saved bounds, so a stored size smaller than MinimumSize
    ' is raised to it.
    If Me.Width < MinimumSize.Width Then Me.Width = MinimumSize.Width
    If Me.Height < MinimumSize.Height Then Me.Height = MinimumSize.Height
    ' Set last, so bounds changed during loading are not echoed back through KMD by the
    ' LocationChanged and SizeChanged handlers.
    ViewActive = True
  End Sub
  Private Sub VP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles VP.KeyDown
    ' Escape or Home returns the view to its reset pan, rotation and zoom.
    If e.KeyCode = Keys.Escape Or e.KeyCode = Keys.Home Then
      ZAll()
    End If
  End Sub

  Function SetForceUpdate(ByVal SFU As Boolean) As Boolean
    ForceUpdate = SFU
    Return ForceUpdate
  End Function

  ''' <summary>
  ''' Finds ZSF, the smallest power of two that is at least the larger picture dimension, and sets
  ''' the camera distance to twice the scaled size. For example, with PicWidth 300 and PicHeight
  ''' 200, 300 is halved nine times (to 0.586), so ZSF = 512 and Zoff = 300 / 512 * 2 = 1.171875.
  ''' For any dimension up to 1, ZSF stays 1. Geometry already compiled into m_Cube keeps the ZSF
  ''' that was in effect when BuildCube ran.
  ''' </summary>
  Sub ZAll()
    toffx = 0
    toffy = 0
    RotX = 0
    RotY = 0
    RotZ = 0
    Dim Zof As Single
    If PicHeight > PicWidth Then
      Zoff = PicHeight
    Else
      Zoff = PicWidth
    End If
    DWH = Zoff
    Zof = Zoff
    ZSF = 1
    While Zof > 1
      ZSF *= 2
      Zof /= 2
    End While
    Zoff = DWH / ZSF * 2
    VP.Invalidate()
  End Sub
  Private Sub GlControl1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VP.MouseDown
    If e.Button = System.Windows.Forms.MouseButtons.Left Then
      MouseIsDown = True
      LastY = e.Y
      LastZ = e.X
      ' The central box spans the middle half of the width and the height. For a 400×300 VP it
      ' runs from x 100 to 300 and y 75 to 225, so a press at (50,100) rotates and sets Mbc.
      Dim b1 As Double = VP.Width * 0.25
      Dim b2 As Double = VP.Width * 0.75
      Dim b3 As Double = VP.Height * 0.75
      Dim b4 As Double = VP.Height * 0.25
      If e.Y < VP.Height / 2 Then
        Mbc = True
      Else
        Mbc = False
      End If
      If e.X > b1 And e.X < b2 And e.Y < b3 And e.Y > b4 Then
        Mrot = False
      Else
        Mrot = True
      End If
    End If
  End Sub

  ''' <summary>
  ''' Syncs the two toolbar buttons' images and checked state with DVOnTop and DVMouseWheel. The
  ''' image keys must exist in IL1.
  ''' </summary>
  Sub UpdateDisp()
    If DVOnTop = True Then
      DoOnTop.Image = IL1.Images("OnTopActive")
    Else
      DoOnTop.Image = IL1.Images("OnTop")
    End If
    DoOnTop.Checked = DVOnTop
    If DVMouseWheel = True Then
      DoMouseWheel.Image = IL1.Images("MouseWheelActive")
    Else
      DoMouseWheel.Image = IL1.Images("MouseWheel")
    End If
    DoMouseWheel.Checked = DVMouseWheel
  End Sub

  Private Sub GlControl1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VP.MouseMove
    Dim b1 As Double = VP.Width * 0.25
    Dim b2 As Double = VP.Width * 0.75
    Dim b3 As Double = VP.Height * 0.75
    Dim b4 As Double = VP.Height * 0.25
    ' With no button held, the cursor shows whether a press here would pan (inside the central
    ' box) or rotate (outside it).
    If e.Button = System.Windows.Forms.MouseButtons.None Then
      If e.X > b1 And e.X < b2 And e.Y < b3 And e.Y > b4 Then
        Me.Cursor = System.Windows.Forms.Cursors.SizeAll
      Else
        Me.Cursor = System.Windows.Forms.Cursors.NoMove2D
      End If
    End If
    If e.Button = System.Windows.Forms.MouseButtons.Left And MouseIsDown = True Then
      ' The vertical movement since the last event, positive when the cursor moves up. Rotation
      ' changes by one degree per pixel.
      Dim tmpx As Single = LastY - e.Y
      LastY = e.Y
      If Mrot = True Then
        RotY -= tmpx
      Else
        ' The pan step scales with Zoff / ZSF, so panning moves faster when zoomed out. With ZSF
        ' 512 and Zoff 1.171875, a 10-pixel drag moves the view 10 / 512 * 1.171875 * 10 ≈ 0.229
        ' units.
        toffy += tmpx / ZSF * Zoff * 10
      End If
      Dim tmpz As Single = LastZ - e.X
      LastZ = e.X
      If Mrot = True Then
        If Mbc = True Then
          RotZ += tmpz
        Else
          RotZ -= tmpz
        End If
      Else
        toffx -= tmpz / ZSF * Zoff * 10
      End If
      VP.Invalidate()
    End If
  End Sub

  ''' <summary>
  ''' Each wheel notch multiplies or divides the camera distance by 1.25; DVMouseWheel reverses the
  ''' direction. By default, wheeling up moves the camera away, for example from 1.171875 to
  ''' 1.46484375. No bound is applied, so geometry can pass beyond the 0.05 near and 1000 far clip
  ''' planes.
  ''' </summary>
  Private Sub GlControl1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VP.MouseWheel
    If DVMouseWheel = True Then
      If e.Delta > 0 Then
        Zoff /= 1.25
      Else
        Zoff *= 1.25
      End If
    Else
      If e.Delta > 0 Then
        Zoff *= 1.25
      Else
        Zoff /= 1.25
      End If
    End If
    VP.Invalidate()
  End Sub

  Private Sub GlControl1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles VP.Paint
    Dim mtx As Matrix4
    Dim mtx2 As Matrix4
    ' clear drawing area
    GL.Clear(ClearBufferMask.ColorBufferBit)
    ' Setup View
    GL.Clear(ClearBufferMask.DepthBufferBit)
    GL.LoadIdentity()
    GL.ShadeModel(ShadingModel.Smooth)      ' Enable Smooth Shading
    ' The clear color is set after the clear has already run, so it takes effect on the next
    ' frame.
    GL.ClearColor(0.0F, 0.0F, 0.0F, 0.0F)    ' Black Background
    GL.ClearDepth(1.0F)        ' Depth Buffer Setup
    GL.Enable(EnableCap.DepthTest)
    GL.DepthFunc(DepthFunction.Less)
    GL.Hint(HintTarget.PerspectiveCorrectionHint, HintMode.Nicest)
    GL.LoadIdentity()
    Dim aspect_ratio As Single = VP.Width / VP.Height
    ' Calc view
    mtx = Matrix4.CreatePerspectiveFieldOfView(MathHelper.PiOver4, aspect_ratio, 0.05F, 1000.0F)
    ' The camera sits on +Z at distance Zoff, looks at the origin and has Y up.
    mtx2 = Matrix4.LookAt(0, 0, Zoff, 0, 0, 0, 0, 1, 0)
    ' Select Prjection Matrix
    GL.MatrixMode(MatrixMode.Projection)
    ' Set Projection Matrix
    GL.LoadIdentity()
    GL.LoadMatrix(mtx)
    ' Select View Matrix
    GL.MatrixMode(MatrixMode.Modelview)
    ' Reset Viewing Matrix
    GL.LoadIdentity()
    GL.LoadMatrix(mtx2)
    ' Set Viewport
    GL.Viewport(0, 0, VP.Width, VP.Height)

    ' Push and Pop keep the LookAt matrix intact, so the pan and rotation below do not accumulate
    ' from frame to frame.
    GL.PushMatrix()

    ' In fixed-function OpenGL the last transform listed acts first on the vertices: the model
    ' turns about Z, then about X, and is then shifted by the pan.
    GL.Translate(toffx, toffy, 0.0)
    ' Rotate Projection
    GL.Rotate(RotY, 1.0F, 0.0F, 0.0F)
    GL.Rotate(RotZ, 0.0F, 0.0F, 1.0F)
    ' Draw Die
    GL.CallList(m_Cube)

    GL.PopMatrix()

    ' A swap interval of 1 waits for vertical sync before the buffers are presented.
    GraphicsContext.CurrentContext.SwapInterval = 1
    VP.SwapBuffers()
  End Sub
  ''' <summary>
  ''' Replaces the old display list with a freshly compiled one. CompileAndExecute also draws the
  ''' geometry once while recording it. Every loop here stops one short of UBound, so the last slot
  ''' of each array is not drawn.
  ''' </summary>
  Sub BuildCube(ByVal dxf As Boolean)
    Dim tdx As Integer = 0
    If m_Cube <> 0 Then GL.DeleteLists(m_Cube, 1)
    m_Cube = GL.GenLists(1)
    GL.NewList(m_Cube, ListMode.CompileAndExecute)
    For tdx = 0 To UBound(DieDat) - 1
      DrawDie(tdx, dxf)
    Next
    DrawDiePads(dxf)
    DrawAttach()
    DrawRings()
    DrawBondPads()
    DrawWires()
    GL.EndList()

    VP.Invalidate()

  End Sub
  
  ''' <summary>
  ''' Resets the wire buffers, with room for 8 points, and draws one yellow wire per pad and then
  ''' one per stitch. BuildWire fills Wire and returns True when there is a wire to draw. Pads on
  ''' die 0 use the base loop height and extension, and pads on other dies use the stack values.
  ''' </summary>
  Sub DrawWires()
    Dim i As Integer
    Dim I2 As Integer
    BW = New BWire(Nothing) {}
    Wire = New WireDat(8 - 1) {}
    For i = 0 To UBound(PadDat) - 1
      If PadDat(i).DieID = 0 Then
        If BuildWire(i, True, SUBaseLoopHeight, SUBaseExtension, False) = True Then RenderWire(Yellow, False)
      Else
        If BuildWire(i, True, SUStackLoopHeight, SUStackExtension, True) = True Then RenderWire(Yellow, False)
      End If
    Next
    For I2 = 0 To UBound(StitchDat) - 1
      If BuildStitch(I2, True, SUStackLoopHeight, SUStichExtension) = True Then RenderWire(Yellow, True)
    Next
  End Sub
  ''' <summary>
  ''' Draws Wire(0) through Wire(mval) inclusive as one 2-pixel line strip: 7 points for STD, 4 for
  ''' SIMPLE, and 5 for COMPLEX (4 for a stitch). An unrecognized model leaves mval at 0, which
  ''' gives a single vertex and no visible line.
  ''' </summary>
  Sub RenderWire(ByVal colr As System.Drawing.Color, ByVal Stitch As Boolean)
    GL.LineWidth(2)
    GL.Begin(PrimitiveType.LineStrip)
    GL.Color3(colr)
    Dim mval As Integer = 0
    Select Case UCase$(ModelChecked)
      Case "STD" : mval = 6
      Case "SIMPLE" : mval = 3
      Case "COMPLEX"
        If Stitch = True Then
          mval = 3
        Else
          mval = 4
        End If
    End Select
    For i As Integer = 0 To mval
      GL.Vertex3(Wire(i).x, Wire(i).y, Wire(i).z)
    Next
    GL.End()
  End Sub
  ''' <summary>
  ''' Draws each substrate bond pad at z = 4 / ZSF. Pads located at (0,0) are skipped. Shapes other
  ''' than "R" are drawn as a rectangle with circles of diameter SBPw centered on the midpoints of
  ''' the 1–4 and 2–3 edges, which gives rounded ends.
  ''' </summary>
  Sub DrawBondPads()
    Dim Px As Double
    Dim Py As Double
    Dim tr1x, tr1y, tr2x, tr2y, tr3x, tr3y, tr4x, tr4y As Double
    Dim x As Integer
    Dim sz As Double = 4 / ZSF
    Dim sz1 As Double = sz
    Dim sz2 As Double = sz
    Dim sz3 As Double = sz
    Dim sz4 As Double = sz

    For x = 0 To UBound(PadDat) - 1
      If PadDat(x).SBPX = 0 And PadDat(x).SBPY = 0 Then
        Continue For
      End If
      TmpPad = PadDat(x)
      ' This comparison is case-sensitive, unlike the UCase$ checks below. A round pad with equal
      ' height and width collapses all four corners onto its center, so only the circles are
      ' visible.
      If PadDat(x).SBPshape = "O" Then
        If PadDat(x).SBPh = PadDat(x).SBPw Then
          tr1x = PadDat(x).SBPX / ZSF
          tr1y = PadDat(x).SBPY / ZSF
          tr2x = tr1x : tr3x = tr1x : tr4x = tr1x
          tr2y = tr1y : tr3y = tr1y : tr4y = tr1y
          GoTo dbp1
        End If
      End If
      ' For shapes other than "R", height is shortened by the width only to compute corners.
      ' TmpPad holds the unmodified pad and is written back right after, so PadDat ends unchanged.
      If UCase$(PadDat(x).SBPshape) <> "R" Then PadDat(x).SBPh -= PadDat(x).SBPw
      ' RotatePad writes its corners into Tpad from the temporarily shortened pad. For example,
      ' SBPh 100 and SBPw 40 give a height of 60, which Rotate turns into half-extents of 20
      ' across and 15 along.
      RotatePad(x)
      PadDat(x) = TmpPad
      tr1x = Tpad.x1 / ZSF
      tr1y = Tpad.y1 / ZSF
      tr2x = Tpad.x2 / ZSF
      tr2y = Tpad.y2 / ZSF
      tr3x = Tpad.x3 / ZSF
      tr3y = Tpad.y3 / ZSF
      tr4x = Tpad.x4 / ZSF
      tr4y = Tpad.y4 / ZSF

dbp1:
      If UCase$(PadDat(x).SBPshape) <> "R" Then
        Px = (tr1x + tr4x) / 2
        Py = (tr1y + tr4y) / 2
        DrawCircle(Px, Py, sz1, PadDat(x).SBPw, White)
        Px = (tr2x + tr3x) / 2
        Py = (tr2y + tr3y) / 2
        DrawCircle(Px, Py, sz1, PadDat(x).SBPw, White)
      End If
      RenderQuad(tr1x, tr1y, sz1, tr2x, tr2y, sz2, tr3x, tr3y, sz3, tr4x, tr4y, sz4, White)
      If UCase$(PadDat(x).SBPshape) <> "R" Then
        Px = (tr1x + tr4x) / 2
        Py = (tr1y + tr4y) / 2
        DrawCircle(Px, Py, sz1, PadDat(x).SBPw, White)
        Px = (tr2x + tr3x) / 2
        Py = (tr2y + tr3y) / 2
        DrawCircle(Px, Py, sz1, PadDat(x).SBPw, White)
      End If
    Next
  End Sub
  ''' <summary>
  ''' L and R edges add 90 degrees to SBProt, and B and T edges use SBProt alone; the result is
  ''' converted to radians. For example, SBProt 15 on an L edge gives 105 degrees, or about 1.833
  ''' radians. Any other Edge value leaves Tpad unchanged.
  ''' </summary>
  Sub RotatePad(ByVal X As Integer)
    Dim Rp As Double
    If UCase$(PadDat(X).Edge) = "L" Then
      Rp = (90 + PadDat(X).SBProt) * (Math.PI / 180)
      Rotate(X, Rp)
    ElseIf UCase$(PadDat(X).Edge) = "B" Then
      Rp = (PadDat(X).SBProt) * (Math.PI / 180)
      Rotate(X, Rp)
    ElseIf UCase$(PadDat(X).Edge) = "R" Then
      Rp = (90 + PadDat(X).SBProt) * (Math.PI / 180)
      Rotate(X, Rp)
    ElseIf UCase$(PadDat(X).Edge) = "T" Then
      Rp = (PadDat(X).SBProt) * (Math.PI / 180)
      Rotate(X, Rp)
    End If
  End Sub
  ''' <summary>
  ''' Places the four corners at distance Aa from the pad center, at angles Ra ± atan(Ow/Oh). For an
  ''' "R" pad 40 wide and 30 high with Ra = 0, Ow = 20, Oh = 15 and Aa = 25, which gives corners at
  ''' (−20,−15), (−20,15), (20,15) and (20,−15) relative to the center. Other shapes use a quarter
  ''' of the height for Oh instead of a half. When Oh is 0 the method returns without writing Tpad.
  ''' </summary>
  Private Sub Rotate(ByVal X As Integer, ByVal Ra As Single)

    Dim Ow, Oh As Double
    Dim Aa, Or1, Or2 As Double
    If UCase$(PadDat(X).SBPshape) = "R" Then
      Ow = PadDat(X).SBPw / 2
      Oh = PadDat(X).SBPh / 2
      If Oh = 0 Then Exit Sub
      Or1 = Math.Atan(Ow / Oh)
      Or2 = Ra + Or1
      Or1 = Ra - Or1
      Aa = Math.Sqrt(Ow ^ 2 + Oh ^ 2)
      Tpad.x1 = PadDat(x).SBPX - Math.Sin(Or2) * Aa
      Tpad.y1 = PadDat(x).SBPY - Math.Cos(Or2) * Aa
      Tpad.x2 = PadDat(x).SBPX + Math.Sin(Or1) * Aa
      Tpad.y2 = PadDat(x).SBPY + Math.Cos(Or1) * Aa
      Tpad.x3 = PadDat(x).SBPX - Math.Sin(Or2 + Math.PI) * Aa
      Tpad.y3 = PadDat(x).SBPY - Math.Cos(Or2 + Math.PI) * Aa
      Tpad.x4 = PadDat(x).SBPX - Math.Sin(Or1 + 2 * Math.PI) * Aa
      Tpad.y4 = PadDat(x).SBPY - Math.Cos(Or1 + 2 * Math.PI) * Aa
    Else
      Ow = PadDat(X).SBPw / 2
      Oh = PadDat(X).SBPh / 4
      If Oh = 0 Then Exit Sub
      Or1 = Math.Atan(Ow / Oh)
      Or2 = Ra + Or1
      Or1 = Ra - Or1
      Aa = Math.Sqrt(Ow ^ 2 + Oh ^ 2)
      Tpad.x1 = PadDat(x).SBPX - Math.Sin(Or2) * Aa
      Tpad.y1 = PadDat(x).SBPY - Math.Cos(Or2) * Aa
      Tpad.x2 = PadDat(x).SBPX + Math.Sin(Or1) * Aa
      Tpad.y2 = PadDat(x).SBPY + Math.Cos(Or1) * Aa
      Tpad.x3 = PadDat(x).SBPX - Math.Sin(Or2 + Math.PI) * Aa
      Tpad.y3 = PadDat(x).SBPY - Math.Cos(Or2 + Math.PI) * Aa
      Tpad.x4 = PadDat(x).SBPX - Math.Sin(Or1 + 2 * Math.PI) * Aa
      Tpad.y4 = PadDat(x).SBPY - Math.Cos(Or1 + 2 * Math.PI) * Aa
    End If
  End Sub
  ''' <summary>
  ''' Builds a triangle fan around the center (X,Y) at height Z. The rim points are every 20
  ''' degrees, starting at +Y and using sin for x and cos for y. D is a diameter in model units, and
  ''' it is halved and scaled by ZSF.
  ''' </summary>
  Sub DrawCircle(ByVal X As Double, ByVal Y As Double, ByVal Z As Double, ByVal D As Double, ByVal colr As System.Drawing.Color)
    '+++++++++Make The Pad Circle+++++++++++

    Dim theta As Double = 0
    Dim scx As Double = 0
    Dim scy As Double = 0
    Dim scz As Double = 0
    Dim Rad As Double = 0
    Rad = D / 2 / ZSF
    scx = X
    scy = Y
    scz = Z

    GL.Begin(PrimitiveType.TriangleFan)
    GL.Color3(White)
    GL.Vertex3(scx, scy, scz) 'center
    For theta = 0 To 2 * Math.PI Step Math.PI / 9
      scx = X + Math.Sin(theta) * Rad
      scy = Y + Math.Cos(theta) * Rad
      GL.Vertex3(scx, scy, scz)
    Next
    GL.End()
  End Sub
  ''' <summary>
  ''' Draws each rectangular ring as four gray bands of thickness Width, centered on the ULX, LRX,
  ''' ULY and LRY lines at z = −4 / ZSF. For example, with ULX 0, LRX 100, ULY 0, LRY 80, Width 10
  ''' and ZSF 1, the top band spans x −5 to 105 and y −5 to 5. Shape "A" is drawn as an arc ring
  ''' instead. When UBound is 0 there are no rings to draw.
  ''' </summary>
  Sub DrawRings()
    Dim x As Integer
    Dim tx1, tx2, tx3, tx4 As Double
    Dim ty1, ty2, ty3, ty4 As Double
    Dim sz1 As Double = -4 / ZSF
    Dim sz2 As Double = sz1
    Dim sz3 As Double = sz1
    Dim sz4 As Double = sz1
    If UBound(RingDat) = 0 Then Exit Sub
    For x = 0 To UBound(RingDat) - 1
      If UCase$(RingDat(x).Shape) = "A" Then
        DrawArcRing(x)
      Else
        tx1 = (RingDat(x).ULX - RingDat(x).Width / 2) / ZSF
        tx2 = (RingDat(x).LRX + RingDat(x).Width / 2) / ZSF
        tx3 = (RingDat(x).LRX + RingDat(x).Width / 2) / ZSF
        tx4 = (RingDat(x).ULX - RingDat(x).Width / 2) / ZSF
        ty1 = (RingDat(x).ULY - RingDat(x).Width / 2) / ZSF
        ty2 = (RingDat(x).ULY - RingDat(x).Width / 2) / ZSF
        ty3 = (RingDat(x).ULY + RingDat(x).Width / 2) / ZSF
        ty4 = (RingDat(x).ULY + RingDat(x).Width / 2) / ZSF
        RenderQuad(tx1, ty1, sz1, tx2, ty2, sz2, tx3, ty3, sz3, tx4, ty4, sz4, Gray)
        ty1 = (RingDat(x).LRY - RingDat(x).Width / 2) / ZSF
        ty2 = (RingDat(x).LRY - RingDat(x).Width / 2) / ZSF
        ty3 = (RingDat(x).LRY + RingDat(x).Width / 2) / ZSF
        ty4 = (RingDat(x).LRY + RingDat(x).Width / 2) / ZSF
        RenderQuad(tx1, ty1, sz1, tx2, ty2, sz2, tx3, ty3, sz3, tx4, ty4, sz4, Gray)
        tx1 = (RingDat(x).ULX - RingDat(x).Width / 2) / ZSF
        tx2 = (RingDat(x).ULX - RingDat(x).Width / 2) / ZSF
        tx3 = (RingDat(x).ULX + RingDat(x).Width / 2) / ZSF
        tx4 = (RingDat(x).ULX + RingDat(x).Width / 2) / ZSF
        ty1 = (RingDat(x).ULY - RingDat(x).Width / 2) / ZSF
        ty2 = (RingDat(x).LRY + RingDat(x).Width / 2) / ZSF
        ty3 = (RingDat(x).LRY + RingDat(x).Width / 2) / ZSF
        ty4 = (RingDat(x).ULY - RingDat(x).Width / 2) / ZSF
        RenderQuad(tx1, ty1, sz1, tx2, ty2, sz2, tx3, ty3, sz3, tx4, ty4, sz4, Gray)
        tx1 = (RingDat(x).LRX - RingDat(x).Width / 2) / ZSF
        tx2 = (RingDat(x).LRX - RingDat(x).Width / 2) / ZSF
        tx3 = (RingDat(x).LRX + RingDat(x).Width / 2) / ZSF
        tx4 = (RingDat(x).LRX + RingDat(x).Width / 2) / ZSF
        RenderQuad(tx1, ty1, sz1, tx2, ty2, sz2, tx3, ty3, sz3, tx4, ty4, sz4, Gray)
      End If
    Next
  End Sub
  ''' <summary>
  ''' Draws each side of the ring as a circular arc whose sagitta is Bulge, split into 99 quads. The
  ''' radius comes from the chord c and the sagitta s as (c²/(4s) + s)/2. For example, a chord of
  ''' 100 with a bulge of 10 gives a radius of (250 + 10)/2 = 130.
  ''' </summary>
  Sub DrawArcRing(ByVal Tir As Integer)
    Dim Dif As Double
    Dim sdx As Double
    Dim bulg As Double
    Dim cx, cy, ra As Double
    Dim x1, x2 As Double
    Dim Cpoint(99) As Double
    Dim xa, xb As Double
    Dim ya, yb As Double
    Dim x As Integer
    Dim Lx1, Lx2, Lx3, Lx4 As Double
    Dim ly1, ly2, ly3, ly4 As Double

    Dim sz1 As Double = -4 / ZSF
    Dim sz2 As Double = sz1
    Dim sz3 As Double = sz1
    Dim sz4 As Double = sz1

    bulg = RingDat(Tir).Bulge
    Dif = Math.Abs(RingDat(Tir).ULX - RingDat(Tir).LRX)
    ra = ((Dif ^ 2 / (4 * bulg)) + bulg) / 2
    cx = (RingDat(Tir).ULX + RingDat(Tir).LRX) / 2
    cy = (RingDat(Tir).LRY + ra) - RingDat(Tir).Bulge
    sdx = Dif / 99
    For x = 0 To 99
      Cpoint(x) = RingDat(Tir).ULX + (sdx * x)
    Next

    ''''''Draw top Line'''''''

    For x = 0 To 98
      x1 = Cpoint(x)
      x2 = Cpoint(x + 1)
      ' Snap gives the arc's height above the chord at each x. At the center (x = cx) it equals
      ' the bulge, 10; at the chord end, 50 away, it gives 10 − (130 − 120) = 0.
      yb = RingDat(Tir).ULY + Snap("B", cx, cy, ra, bulg, Cpoint(x))
      ya = RingDat(Tir).ULY + Snap("B", cx, cy, ra, bulg, Cpoint(x + 1))
      Lx1 = (x1 - RingDat(Tir).Width / 2) / ZSF
      Lx2 = (x2 + RingDat(Tir).Width / 2) / ZSF
      Lx3 = (x2 + RingDat(Tir).Width / 2) / ZSF
      Lx4 = (x1 - RingDat(Tir).Width / 2) / ZSF
      ly1 = (yb - RingDat(Tir).Width / 2) / ZSF
      ly2 = (ya - RingDat(Tir).Width / 2) / ZSF
      ly3 = (ya + RingDat(Tir).Width / 2) / ZSF
      ly4 = (yb + RingDat(Tir).Width / 2) / ZSF
      RenderQuad(Lx1, ly1, sz1, Lx2, ly2, sz2, Lx3, ly3, sz3, Lx4, ly4, sz4, Gray)

    Next
    '''''draw bottom line
    For x = 0 To 98
      x1 = Cpoint(x)
      x2 = Cpoint(x + 1)
      ' The top side adds the offset to ULY and the bottom side subtracts it from LRY, so the two
      ' arcs bow in opposite directions.
      yb = RingDat(Tir).LRY - Snap("B", cx, -cy, ra, bulg, Cpoint(x))
      ya = RingDat(Tir).LRY - Snap("B", cx, -cy, ra, bulg, Cpoint(x + 1))
      Lx1 = (x1 - RingDat(Tir).Width / 2) / ZSF
      Lx2 = (x2 + RingDat(Tir).Width / 2) / ZSF
      Lx3 = (x2 + RingDat(Tir).Width / 2) / ZSF
      Lx4 = (x1 - RingDat(Tir).Width / 2) / ZSF
      ly1 = (yb - RingDat(Tir).Width / 2) / ZSF
      ly2 = (ya - RingDat(Tir).Width / 2) / ZSF
      ly3 = (ya + RingDat(Tir).Width / 2) / ZSF
      ly4 = (yb + RingDat(Tir).Width / 2) / ZSF
      RenderQuad(Lx1, ly1, sz1, Lx2, ly2, sz2, Lx3, ly3, sz3, Lx4, ly4, sz4, Gray)
    Next
    ' Draw Left

    bulg = RingDat(Tir).Bulge
    ' The radius and center are recomputed for the vertical chord. The sample points start at LRY
    ' and step upward, so they cover the side only when LRY is the smaller y.
    Dif = Math.Abs(RingDat(Tir).ULY - RingDat(Tir).LRY)
    ra = ((Dif ^ 2 / (4 * bulg)) + bulg) / 2
    cy = (RingDat(Tir).ULY + RingDat(Tir).LRY) / 2
    cx = (RingDat(Tir).ULX - ra) - RingDat(Tir).Bulge
    sdx = Dif / 99
    For x = 0 To 99
      Cpoint(x) = RingDat(Tir).LRY + (sdx * x)
    Next
    For x = 0 To 98
      ya = Cpoint(x)
      yb = Cpoint(x + 1)
      ' The left arc subtracts the offset from ULX and the right arc adds it to LRX, mirroring the
      ' top and bottom sides.
      xa = RingDat(Tir).ULX - Snap("L", cx, cy, ra, bulg, Cpoint(x))
      xb = RingDat(Tir).ULX - Snap("L", cx, cy, ra, bulg, Cpoint(x + 1))
      Lx1 = (xa + RingDat(Tir).Width / 2) / ZSF
      Lx2 = (xb + RingDat(Tir).Width / 2) / ZSF
      Lx3 = (xb - RingDat(Tir).Width / 2) / ZSF
      Lx4 = (xa - RingDat(Tir).Width / 2) / ZSF
      ly1 = (ya - RingDat(Tir).Width / 2) / ZSF
      ly2 = (yb + RingDat(Tir).Width / 2) / ZSF
      ly3 = (yb + RingDat(Tir).Width / 2) / ZSF
      ly4 = (ya - RingDat(Tir).Width / 2) / ZSF
      RenderQuad(Lx1, ly1, sz1, Lx2, ly2, sz2, Lx3, ly3, sz3, Lx4, ly4, sz4, Gray)
    Next
    ''''''''''Draw Right'''''''
    For x = 0 To 98
      ya = Cpoint(x)
      yb = Cpoint(x + 1)
      xa = RingDat(Tir).LRX + Snap("L", cx, cy, ra, bulg, Cpoint(x))
      xb = RingDat(Tir).LRX + Snap("L", cx, cy, ra, bulg, Cpoint(x + 1))
      Lx1 = (xa + RingDat(Tir).Width / 2) / ZSF
      Lx2 = (xb + RingDat(Tir).Width / 2) / ZSF
      Lx3 = (xb - RingDat(Tir).Width / 2) / ZSF
      Lx4 = (xa - RingDat(Tir).Width / 2) / ZSF
      ly1 = (ya - RingDat(Tir).Width / 2) / ZSF
      ly2 = (yb + RingDat(Tir).Width / 2) / ZSF
      ly3 = (yb + RingDat(Tir).Width / 2) / ZSF
      ly4 = (ya - RingDat(Tir).Width / 2) / ZSF
      RenderQuad(Lx1, ly1, sz1, Lx2, ly2, sz2, Lx3, ly3, sz3, Lx4, ly4, sz4, Gray)
    Next
  End Sub
  ''' <summary>
  ''' Returns Bulg − (Rad − √(Rad² − d²)), where d is the point's distance from cy for "L" or "R"
  ''' and from cx otherwise. Abs keeps the square root real when the point lies beyond the radius.
  ''' The Single parameters round the Double arguments.
  ''' </summary>
  Function Snap(ByVal Edg As String, ByVal cx As Single, ByVal cy As Single, ByVal Rad As Single, ByVal Bulg As Single, ByVal Pnt As Single) As Single
    Dim bb As Double
    Dim ba As Double
    If Edg = "L" Or Edg = "R" Then
      ba = (Pnt - cy)
      bb = Math.Sqrt(Math.Abs(Rad ^ 2 - ba ^ 2))
      Return Bulg - (Rad - bb)
    Else
      ba = (Pnt - cx)
      bb = Math.Sqrt(Math.Abs(Rad ^ 2 - ba ^ 2))
      Return Bulg - (Rad - bb)
    End If
  End Function
  ''' <summary>
  ''' Draws the attach segments in gray at z = −4 / ZSF. Shape "R" treats (SX,SY) and (EX,EY) as
  ''' opposite corners of a filled rectangle. Any other shape is a band of thickness Width along the
  ''' segment. The endpoint swaps below are written back into DapDat: horizontal segments end up
  ''' with SX ≤ EX, vertical ones with SY ≥ EY, and diagonal ones with both.
  ''' </summary>
  Sub DrawAttach()
    Dim ds, ds2, ds3 As Double
    Dim ic, is1 As Double
    Dim x As Integer
    Dim tx1, tx2, tx3, tx4 As Double
    Dim ty1, ty2, ty3, ty4 As Double
    Dim sz1 As Double = -4 / ZSF
    Dim sz2 As Double = sz1
    Dim sz3 As Double = sz1
    Dim sz4 As Double = sz1
    Dim da As Double
    If UBound(DapDat) = 0 Then Exit Sub
    For x = 0 To UBound(DapDat) - 1
      If DapDat(x).Shape = "R" Then
        tx1 = DapDat(x).SX / ZSF
        ty1 = DapDat(x).SY / ZSF
        tx2 = DapDat(x).SX / ZSF
        ty2 = DapDat(x).EY / ZSF
        tx3 = DapDat(x).EX / ZSF
        ty3 = DapDat(x).EY / ZSF
        tx4 = DapDat(x).EX / ZSF
        ty4 = DapDat(x).SY / ZSF
        RenderQuad(tx1, ty1, sz1, tx2, ty2, sz2, tx3, ty3, sz3, tx4, ty4, sz4, Gray)
        GoTo pass1
      End If
      ' For a horizontal segment, the band is extended by half the width past each end and on each
      ' side. A zero-length segment meets both this test and the vertical one.
      If DapDat(x).SY = DapDat(x).EY Then
        If DapDat(x).SX > DapDat(x).EX Then
          da = DapDat(x).SX
          DapDat(x).SX = DapDat(x).EX
          DapDat(x).EX = da
        End If
        tx1 = (DapDat(x).SX - DapDat(x).Width / 2) / ZSF
        tx2 = (DapDat(x).EX + DapDat(x).Width / 2) / ZSF
        tx3 = (DapDat(x).EX + DapDat(x).Width / 2) / ZSF
        tx4 = (DapDat(x).SX - DapDat(x).Width / 2) / ZSF
        ty1 = (DapDat(x).SY - DapDat(x).Width / 2) / ZSF
        ty2 = (DapDat(x).SY - DapDat(x).Width / 2) / ZSF
        ty3 = (DapDat(x).SY + DapDat(x).Width / 2) / ZSF
        ty4 = (DapDat(x).SY + DapDat(x).Width / 2) / ZSF
        RenderQuad(tx1, ty1, sz1, tx2, ty2, sz2, tx3, ty3, sz3, tx4, ty4, sz4, Gray)
      End If
      If DapDat(x).SX = DapDat(x).EX Then
        If DapDat(x).SY < DapDat(x).EY Then
          da = DapDat(x).SY
          DapDat(x).SY = DapDat(x).EY
          DapDat(x).EY = da
        End If
        tx1 = (DapDat(x).SX - DapDat(x).Width / 2) / ZSF
        tx2 = (DapDat(x).SX - DapDat(x).Width / 2) / ZSF
        tx3 = (DapDat(x).SX + DapDat(x).Width / 2) / ZSF
        tx4 = (DapDat(x).SX + DapDat(x).Width / 2) / ZSF
        ty1 = (DapDat(x).SY - DapDat(x).Width / 2) / ZSF
        ty2 = (DapDat(x).EY + DapDat(x).Width / 2) / ZSF
        ty3 = (DapDat(x).EY + DapDat(x).Width / 2) / ZSF
        ty4 = (DapDat(x).SY - DapDat(x).Width / 2) / ZSF
        RenderQuad(tx1, ty1, sz1, tx2, ty2, sz2, tx3, ty3, sz3, tx4, ty4, sz4, Gray)
      End If
      If DapDat(x).SX <> DapDat(x).EX And DapDat(x).SY <> DapDat(x).EY Then
        Dim sx, sy As Double
        ' Rising is taken before the swaps. It records whether x and y increase together, which is
        ' needed to rebuild the original endpoint pairs after the swaps.
        Dim Rising As Boolean = (DapDat(x).SX < DapDat(x).EX) = (DapDat(x).SY < DapDat(x).EY)
        If DapDat(x).SX < DapDat(x).EX Then
          sx = -1
        Else
          sx = 1
        End If
        If DapDat(x).SY < DapDat(x).EY Then
          sx = -1
        Else
          sy = 1
        End If
        If DapDat(x).SY < DapDat(x).EY Then
          da = DapDat(x).SY
          DapDat(x).SY = DapDat(x).EY
          DapDat(x).EY = da
        End If
        If DapDat(x).SX > DapDat(x).EX Then
          da = DapDat(x).SX
          DapDat(x).SX = DapDat(x).EX
          DapDat(x).EX = da
        End If
        ds2 = DapDat(x).SX - DapDat(x).EX
        If ds2 < 0 Then
          sx = -1
        Else
          sx = 1
        End If
        ds3 = DapDat(x).SY - DapDat(x).EY
        If ds3 < 0 Then
          sy = -1
        Else
          sy = 1
        End If
        ' After the swaps ds2 ≤ 0 and ds3 ≥ 0, so (ic, is1) is the unit direction used for the
        ' perpendicular offset. For example, from (0,0) to (30,40) with Width 10, the swaps give
        ' ds2 = −30, ds3 = 40, ds = 50, ic = −0.6 and is1 = 0.8.
        ds = Math.Sqrt(ds2 ^ 2 + ds3 ^ 2)
        ic = ds2 / ds
        is1 = ds3 / ds
        If Not Rising Then
          tx1 = (DapDat(x).SX + DapDat(x).Width / 2 * is1) / ZSF
          tx2 = (DapDat(x).EX + DapDat(x).Width / 2 * is1) / ZSF
          tx3 = (DapDat(x).EX - DapDat(x).Width / 2 * is1) / ZSF
          tx4 = (DapDat(x).SX - DapDat(x).Width / 2 * is1) / ZSF
          ty1 = (DapDat(x).SY - DapDat(x).Width / 2 * ic) / ZSF
          ty2 = (DapDat(x).EY - DapDat(x).Width / 2 * ic) / ZSF
          ty3 = (DapDat(x).EY + DapDat(x).Width / 2 * ic) / ZSF
          ty4 = (DapDat(x).SY + DapDat(x).Width / 2 * ic) / ZSF
          RenderQuad(tx1, ty1, sz1, tx2, ty2, sz2, tx3, ty3, sz3, tx4, ty4, sz4, Gray)
        Else
          ' Continuing the example, this rising branch pairs EX with SY and SX with EY, which
          ' gives the corners (26,43), (−4,3), (4,−3) and (34,37). These are 5 units either side
          ' of (30,40) and of (0,0).
          tx1 = ((DapDat(x).EX - DapDat(x).Width / 2 * is1) / ZSF)
          tx2 = ((DapDat(x).SX - DapDat(x).Width / 2 * is1) / ZSF)
          tx3 = ((DapDat(x).SX + DapDat(x).Width / 2 * is1) / ZSF)
          tx4 = ((DapDat(x).EX + DapDat(x).Width / 2 * is1) / ZSF)
          ty1 = ((DapDat(x).SY - DapDat(x).Width / 2 * ic) / ZSF)
          ty2 = ((DapDat(x).EY - DapDat(x).Width / 2 * ic) / ZSF)
          ty3 = ((DapDat(x).EY + DapDat(x).Width / 2 * ic) / ZSF)
          ty4 = ((DapDat(x).SY + DapDat(x).Width / 2 * ic) / ZSF)
          RenderQuad(tx1, ty1, sz1, tx2, ty2, sz2, tx3, ty3, sz3, tx4, ty4, sz4, Gray)
        End If
      End If
pass1:
    Next
  End Sub
  ''' <summary>
  ''' Places each pad relative to its die's XO and YO offsets, at 4 units above PadZ. Only pads
  ''' whose shape is "R" are drawn. PadType "P" is red, "G" is green and anything else is blue; this
  ''' match is case-sensitive. Each pad's DieID must be a valid index into DieDat.
  ''' </summary>
  Private Sub DrawDiePads(ByVal dxf As Boolean)
    Dim d1 As Single = 0
    Dim d2 As Single = 0
    Dim c, Di As Integer
    Dim x1 As Single = 0
    Dim x2 As Single = 0
    Dim y1 As Single = 0
    Dim y2 As Single = 0
    Dim z1 As Single = 0
    Dim clr1 As System.Drawing.Color
    Di = 0
    For c = 0 To UBound(PadDat) - 1
      d2 = PadDat(c).PadH / 2 : d1 = PadDat(c).PadW / 2
      x1 = (PadDat(c).PadX + DieDat(PadDat(c).DieID).XO - d1)
      x2 = (PadDat(c).PadX + DieDat(PadDat(c).DieID).XO + d1)
      y1 = (PadDat(c).PadY + DieDat(PadDat(c).DieID).YO - d2)
      y2 = (PadDat(c).PadY + DieDat(PadDat(c).DieID).YO + d2)
      z1 = (PadDat(c).PadZ / ZSF) + (4 / ZSF)
      x1 = x1 / ZSF
      x2 = x2 / ZSF
      y1 = y1 / ZSF
      y2 = y2 / ZSF
      clr1 = Blue

      If UCase$(PadDat(c).PadShape) = "R" Then
        Select Case PadDat(c).PadType
          Case "P" : clr1 = Red
          Case "G" : clr1 = Green
        End Select
        RenderQuad(x2, y2, z1, x1, y2, z1, x1, y1, z1, x2, y1, z1, clr1)
      End If
    Next
  End Sub
  ''' <summary>
  ''' Draws the die as a box of DieX × DieY centered at (XO,YO), running from ZO to ZO + DieZ. The
  ''' top is white, the bottom dark blue, the faces at constant y cyan and the faces at constant x
  ''' dark cyan. For example, DieX 200 with XO 50 and ZSF 512 spans x from −50/512 to 150/512.
  ''' </summary>
  Private Sub DrawDie(ByVal ID As Integer, ByVal dxf As Boolean)
    Dim Xa As Single
    Dim Xb As Single
    Dim Ya As Single
    Dim Yb As Single
    Dim zb As Single
    Dim zc As Single
    Dim x As Integer = ID
    Xa = ((-DieDat(ID).DieX / 2) + DieDat(ID).XO) / ZSF
    Xb = ((DieDat(ID).DieX / 2) + DieDat(ID).XO) / ZSF
    Ya = ((-DieDat(ID).DieY / 2) + DieDat(ID).YO) / ZSF
    Yb = ((DieDat(ID).DieY / 2) + DieDat(ID).YO) / ZSF
    zb = (DieDat(ID).ZO / ZSF)
    zc = ((DieDat(ID).DieZ + DieDat(ID).ZO) / ZSF)
    RenderQuad(Xb, Yb, zc, Xa, Yb, zc, Xa, Ya, zc, Xb, Ya, zc, White)

    RenderQuad(Xb, Ya, zb, Xa, Ya, zb, Xa, Yb, zb, Xb, Yb, zb, DarkBlue)

    RenderQuad(Xb, Yb, zb, Xa, Yb, zb, Xa, Yb, zc, Xb, Yb, zc, Cyan)

    RenderQuad(Xa, Ya, zb, Xb, Ya, zb, Xb, Ya, zc, Xa, Ya, zc, Cyan)
    RenderQuad(Xa, Yb, zb, Xa, Ya, zb, Xa, Ya, zc, Xa, Yb, zc, DarkCyan)
    RenderQuad(Xb, Ya, zb, Xb, Yb, zb, Xb, Yb, zc, Xb, Ya, zc, DarkCyan)
  End Sub
  ''' <summary>
  ''' Draws one flat-colored quad in its own Begin/End block. The corners must be given in order
  ''' around the perimeter; a crossed order produces a bow-tie instead.
  ''' </summary>
  Sub RenderQuad(ByVal x1 As Single, ByVal y1 As Single, ByVal z1 As Single, _
                  ByVal x2 As Single, ByVal y2 As Single, ByVal z2 As Single, _
                  ByVal x3 As Single, ByVal y3 As Single, ByVal z3 As Single, _
                  ByVal x4 As Single, ByVal y4 As Single, ByVal z4 As Single, _
                  ByVal colr As System.Drawing.Color)
    GL.Color3(colr)
    GL.Begin(PrimitiveType.Quads)
    GL.Vertex3(x1, y1, z1)
    GL.Vertex3(x2, y2, z2)
    GL.Vertex3(x3, y3, z3)
    GL.Vertex3(x4, y4, z4)
    GL.End()
  End Sub
  Private Sub ViewLIQ_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
    ' Each assignment is a separate message through KMD.Text. Moves made while the view is
    ' inactive are not reported.
    If ViewActive Then
      KMD.Text = "DVTOP=" & CStr(Me.Top)
      KMD.Text = "DVLEFT=" & CStr(Me.Left)
    End If
  End Sub
  Private Sub ViewLIQ_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
  End Sub

  Private Sub ViewLIQ_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    ' The GL control fills the client area; Paint reads VP's size for the viewport and the aspect
    ' ratio.
    VP.Width = ClientSize.Width
    VP.Height = ClientSize.Height
    VP.Invalidate()
  End Sub

  Private Sub VP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VP.Load
  End Sub

  Private Sub ViewLIQ_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
    If ViewActive Then
      ' Reports the form's outer size, which is what View_Load restores into Me.Width and
      ' Me.Height.
      KMD.Text = "DVWIDTH=" & CStr(Me.Width)
      KMD.Text = "DVHEIGHT=" & CStr(Me.Height)
    End If
  End Sub

  Private Sub DVMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DVMenu.Opening

  End Sub

  Private Sub DoOnTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoOnTop.Click
    DoDoOnTop()
  End Sub
  ''' <summary>
  ''' Toggles using the form's actual TopMost value and mirrors the result into DVOnTop. KMD is
  ''' cleared first so that sending the same message again still changes the Text. Concatenating the
  ''' Boolean produces "True" or "False", the form RunKmd converts back.
  ''' </summary>
  Private Sub DoDoOnTop()
    If Me.TopMost = True Then
      Me.TopMost = False
      DVOnTop = False
    Else
      Me.TopMost = True
      DVOnTop = True
    End If
    KMD.Text = ""
    KMD.Text = "DVOnTop=" & Me.TopMost
    UpdateDisp()
  End Sub
  ''' <summary>
  ''' Flips the wheel zoom direction, reports it through KMD, and returns focus to the form with
  ''' Me.Select.
  ''' </summary>
  Private Sub DoMouseWheel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoMouseWheel.Click
    If DVMouseWheel = True Then
      DVMouseWheel = False
    Else
      DVMouseWheel = True
    End If
    KMD.Text = ""
    KMD.Text = "MouseWheel=" & DVMouseWheel
    UpdateDisp()
    Me.Select()
  End Sub

  Private Sub DoCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoCancel.Click
    ZAll()
  End Sub

  ''' <summary>
  ''' Hides the form directly without closing it, so FormClosing does not run and no cancel log
  ''' message is posted.
  ''' </summary>
  Private Sub DoExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoExit.Click
    ViewActive = False
    Me.Visible = False
  End Sub

  Private Sub DoWireBondSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoWireBondSetup.Click
    ' Makes the next activation reload the data and rebuild the display list after the wire-bond
    ' setup has run.
    ForceUpdate = True
    KMD.Text = "WBSETUP"
  End Sub
  Private Sub VP_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VP.MouseUp
    MouseIsDown = False
  End Sub

End Class
