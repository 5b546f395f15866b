Imports System.IO
Imports System.Net
Imports System.Runtime.Remoting.Channels
Imports System.Runtime.Remoting.Channels.Ipc
Imports System.Runtime.Remoting.Lifetime
Imports System.Runtime.Remoting
Imports YFIND.Remote
Imports NLog
Imports OpenTK
Imports OpenTK.Graphics
Imports OpenTK.Graphics.OpenGL
Imports System.Drawing.Drawing2D
Imports System.Management

Partial Public Class frm_main
    Inherits C1.Win.Ribbon.C1RibbonForm

    Private Sub On_Open(ByVal e As RemoteObjectYFIND.OpenEventArgs)
        m_e_ylink = e
        ' The remoting event is not raised on the UI thread, so the whole load is run through
        ' Invoke on the form's thread, and the caller waits until it finishes.
        Invoke(New Action(
            Sub()
                If m_e_ylink.CivilMode Then
                    CivilMode()
                End If
                ' The waiting form is closed before loading starts. Any failure below shows the
                ' error, logs it, clears the save-on-close flag and closes the main form.
                f_Starting.Close()
                Try
                    f_Splash.Show()
                    ' These are the same progress steps the file-open path in Load uses, with the
                    ' model built from the received data instead of from a file.
                    f_Splash.ProgressUpdate(0, 3, 4, 2)
                    f_Splash.ProgressUpdate(0, 1, 1, 1)
                    LoadYFINDData(m_e_ylink.YFINDData)
                    f_Splash.ProgressUpdate(1, 1, 1, 1)
                    f_Splash.ProgressUpdate(1, 3, 4, 2)
                    MainFormLoading("")
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Log.Default.Error(ex.ToLogString())
                    LogManager.GetLogger("Error").Info(vbCrLf + ex.Message + vbCrLf + ex.StackTrace + vbCrLf)
                    m_SettingFileSaveFlag = False
                    Close()
                End Try
            End Sub
        ))
    End Sub

    Private Sub On_kill(ByVal e As EventArgs)
        ' BeginInvoke only posts the exit to the UI thread and returns at once, so the remoting
        ' caller is not blocked while the application shuts down.
        BeginInvoke(New Action(AddressOf Application.Exit))
    End Sub

    ''' <summary>
    ''' Publishes one RemoteObjectYFIND under the channel name Y-FIND and the object URI
    ''' RemoteObjectYFIND. Registering a second channel with the same name throws, so this runs once
    ''' per process.
    ''' </summary>
    Private Sub Initialize_Ipc()
        Dim c As New IpcServerChannel("Y-FIND")
        ChannelServices.RegisterChannel(c, False)
        m_obj_remote = New RemoteObjectYFIND
        ' The handlers are attached before Marshal publishes the object, so a client that connects
        ' at once cannot raise an event with no handler.
        AddHandler m_obj_remote.OpenEvent, AddressOf Me.On_Open
        AddHandler m_obj_remote.KillEvent, AddressOf Me.On_kill
        RemotingServices.Marshal(m_obj_remote, "RemoteObjectYFIND", GetType(RemoteObjectYFIND))
    End Sub

    ''' <summary>
    ''' CreateDirectory also builds any missing parent folders, so callers can write into the
    ''' returned path straight away.
    ''' </summary>
    Public Shared Function GetUserPath() As String
        Dim strPath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "OBTAVAN\Y-FIND")

        If Not Directory.Exists(strPath) Then
            Directory.CreateDirectory(strPath)
        End If

        Return strPath
    End Function

    ''' <summary>
    ''' Returns True only when a newer installer was downloaded and launched. Any exception, such as
    ''' no network, is swallowed, so the result is False and the caller goes on loading normally.
    ''' </summary>
    Private Function UpdateLatestVersion() As Boolean
        Dim bRet As Boolean = False

        Try
            Dim client As System.Net.WebClient = New Net.WebClient()

            Dim strURL = CStr(IIf(m_Stg IsNot Nothing AndAlso m_Stg.DownLoadFromTestServer, "http://test-server.example/", "https://www.vendor.example/Product/Software/y-find"))

            '通信の暗号強度を「TLS1.2」に切り替える
            '（強度が低い場合、サーバの環境によって接続確立段階で失敗する恐れがある）
            Try
                ' If this protocol combination is refused, the Catch falls back to the older set
                ' so the download can still be tried.
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls Or System.Net.SecurityProtocolType.Tls11 Or
                           System.Net.SecurityProtocolType.Tls12
            Catch ex As Exception
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Ssl3 Or SecurityProtocolType.Tls
            End Try
            Dim strLatestVersionNumber = client.DownloadString(Path.Combine(strURL, "version.txt"))


            Dim currentVersion = New VersionNumber()
            Dim latestVersion = New VersionNumber()
            VersionNumber.TryParse(My.Application.Info.Version.ToString(), currentVersion)
            VersionNumber.TryParse(strLatestVersionNumber.Trim, latestVersion)
            ' The update starts only when the published version is strictly greater than the
            ' running assembly's version.
            If latestVersion.CompareTo(currentVersion) > 0 Then
                MessageBox.Show($"最新バージョンが公開されています。更新を開始します。{Environment.NewLine}※ソフトウェアは自動的に終了します！！", "Y-FINDバージョン更新", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Dim destFileName As String = Path.Combine(GetUserPath(), "yfind_setup.exe")
                Dim downloader = New DownloaderForm(Path.Combine(strURL, "yfind_setup.exe"), destFileName, Nothing)
                Dim res = downloader.ShowDialog()
                ' The installer is started only after the download dialog reports OK. A cancelled
                ' or failed download shows a message and leaves the result False.
                If res = DialogResult.OK Then
                    Application.ExitThread()
                    Process.Start(destFileName, "/silent")
                    bRet = True
                Else
                    MessageBox.Show("ダウンロードに失敗しました。", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            End If
        Catch ex As Exception

        End Try

        Return bRet
    End Function

    ''' <summary>
    ''' Both texture atlases are built before the GL state is set, and the cylinders and display
    ''' lists are built last because they draw with that state.
    ''' </summary>
    Private Sub glc_3D_Initialize()
        SetTextureAtlas_Number()
        SetTextureAtlas_Depth()

        GL.PolygonMode(MaterialFace.FrontAndBack, PolygonMode.Fill)
        GL.ShadeModel(ShadingModel.Smooth) 'Shadeモデル 平滑
        GL.Enable(EnableCap.DepthTest) '深度テストを有効にする
        GL.DepthFunc(DepthFunction.Lequal) '深度テストの比較関数 これ以下なら描画
        GL.Enable(EnableCap.Blend)  'ブレンディング有効化
        GL.BlendFunc(BlendingFactorSrc.SrcAlpha, BlendingFactorDest.OneMinusSrcAlpha)
        GL.Enable(EnableCap.CullFace) 'CullingBuckFace使用
        GL.CullFace(CullFaceMode.Back) 'CullingBuckFace使用
        GL.FrontFace(FrontFaceDirection.Ccw) 'CullingBuckFace使用
        ' With ColorMaterial enabled, each GL.Color3 call sets the lit material color, so one
        ' light can shade every pile in its own color.
        GL.Enable(EnableCap.Lighting) 'ライティング使用 これしないとSetColorが発動しない
        GL.Enable(EnableCap.Light0) 'ライト0の使用
        GL.Enable(EnableCap.ColorMaterial) 'ColorをマテリアルとしてUse

        GL.Light(LightName.Light0, LightParameter.Ambient, New Color4(0.5F, 0.5F, 0.5F, 1.0F))
        GL.Light(LightName.Light0, LightParameter.Diffuse, New Color4(0.5F, 0.5F, 0.5F, 1.0F))
        GL.Light(LightName.Light0, LightParameter.Specular, New Color4(0.0F, 0.0F, 0.0F, 1.0F))

        GL.Material(MaterialFace.Front, MaterialParameter.Ambient, New Color4(0.5F, 0.5F, 0.5F, 1.0F))
        GL.Material(MaterialFace.Front, MaterialParameter.Diffuse, New Color4(0.5F, 0.5F, 0.5F, 1.0F))
        GL.Material(MaterialFace.Front, MaterialParameter.Specular, New Color4(0.0F, 0.0F, 0.0F, 1.0F))
        GL.Material(MaterialFace.Front, MaterialParameter.Shininess, 10.0F) '反射強度あり
        ' Normalize rescales normals after any model scaling, so lighting stays correct when the
        ' view is zoomed.
        GL.Enable(EnableCap.Normalize) 'ノーマライズ

        MakeCylinders(True)
        MakeLists()
    End Sub

    ''' <summary>
    ''' Renders each character of strTexture side by side into one bitmap and uploads it as a GL
    ''' texture. The name returned is owned by the caller, which must delete it.
    ''' </summary>
    Private Function MakeTextureAtlas(ByVal strTexture As String, ByVal clr As Color) As Integer
        Dim defSize As Integer = 100
        Dim defX As Integer = 40
        Dim defY As Integer = 90
        Dim defWidth As Integer = 80
        Dim defHeight As Integer = 150

        ' The atlas width comes from VB2.LenB, so each character takes defWidth times its own LenB
        ' units. The same units advance pos below, so cells never overlap.
        Dim intStrLen = VB2.LenB(strTexture)

        Dim bmp As New Bitmap(defWidth * intStrLen, defHeight, Imaging.PixelFormat.Format32bppArgb)

        ' White text would vanish on white, so pure white text gets a black background and every
        ' other color gets a white one.
        Dim BgClr As Color = If(clr.R = 255 And clr.G = 255 And clr.B = 255, Color.Black, Color.White)

        Using g = Drawing.Graphics.FromImage(bmp)
            Using bgBrush As New SolidBrush(BgClr)
                g.FillRectangle(bgBrush, 0, 0, bmp.Width, bmp.Height)
            End Using
            Dim targetSf As New StringFormat
            targetSf.Alignment = StringAlignment.Center
            targetSf.LineAlignment = StringAlignment.Center
            Dim pos As Integer = 0
            For Each c As Char In strTexture.ToCharArray
                Dim defaultLen As Integer = VB2.LenB(CStr(c))

                Dim bmp2 As New Bitmap(defWidth * defaultLen, defHeight)

                Using drw = Drawing.Graphics.FromImage(bmp2)
                    drw.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias

                    Dim font As New Font("ＭＳ ゴシック", defSize)
                    Using brush As New SolidBrush(clr)
                        drw.DrawString(CStr(c), font, brush, defX * defaultLen, defY, targetSf)
                    End Using
                    font.Dispose()
                    drw.Dispose()
                End Using

                ' pos counts width units, not characters: with units 1, 2, 1 the cells start at 0,
                ' 80 and 240 pixels.
                g.DrawImage(bmp2, pos * defWidth, 0, defWidth * defaultLen, defHeight)
                bmp2.Dispose()

                pos += defaultLen
            Next
        End Using

        ' GDI+ stores 32bpp ARGB as BGRA bytes, which is why the upload below uses the Bgra pixel
        ' format.
        Dim data As Imaging.BitmapData = bmp.LockBits(New Rectangle(0, 0, bmp.Width, bmp.Height), Imaging.ImageLockMode.ReadWrite, Imaging.PixelFormat.Format32bppArgb)


        Dim intTextureAtlas As Integer
        intTextureAtlas = GL.GenTexture()
        GL.BindTexture(TextureTarget.Texture2D, intTextureAtlas)
        GL.TexImage2D(TextureTarget.Texture2D, 0, PixelInternalFormat.Rgba, bmp.Width, bmp.Height, 0, OpenTK.Graphics.OpenGL.PixelFormat.Bgra, PixelType.UnsignedByte, data.Scan0)
        ' The pixels stay locked until GL has copied them.
        bmp.UnlockBits(data)
        bmp.Dispose()
        GL.TexParameter(TextureTarget.Texture2D, TextureParameterName.TextureMinFilter, CInt(TextureMinFilter.Linear))
        GL.TexParameter(TextureTarget.Texture2D, TextureParameterName.TextureMagFilter, CInt(TextureMagFilter.Linear))
        GL.TexParameter(TextureTarget.Texture2D, TextureParameterName.TextureWrapS, CInt(TextureWrapMode.Repeat))
        GL.TexParameter(TextureTarget.Texture2D, TextureParameterName.TextureWrapT, CInt(TextureWrapMode.Repeat))
        ' Replace makes the texture color override the lit fragment color, so the numbers keep
        ' their chosen color under lighting.
        GL.TexEnv(TextureEnvTarget.TextureEnv, TextureEnvParameter.TextureEnvMode, CInt(TextureEnvMode.Replace))

        Return intTextureAtlas
    End Function

    ''' <summary>
    ''' Any earlier atlas is deleted first, so rebuilding after a data or color change does not leak
    ''' GL texture names.
    ''' </summary>
    Private Sub SetTextureAtlas_Number()
        If m_intTextureAtlas_Number IsNot Nothing Then
            GL.DeleteTexture(CInt(m_intTextureAtlas_Number))
        End If

        ' SelectMany over strings yields characters, so the atlas holds each distinct character
        ' once: labels "A 1" and "A 2" give "A 12".
        m_strTextureAtlas_Number = String.Join("", m_YF_Model.杭.SelectMany(Function(pile) Get号棟(pile) + " " + Get杭番(pile)).Distinct)
        m_intTextureAtlas_Number = MakeTextureAtlas(m_strTextureAtlas_Number, Color.FromArgb(m_YF_Model.設定.NumberColor))
    End Sub

    Private Sub SetTextureAtlas_Depth()
        If m_intTextureAtlas_Depth IsNot Nothing Then
            GL.DeleteTexture(CInt(m_intTextureAtlas_Depth))
        End If

        ' The depth atlas covers only digits, minus and the unit letter m.
        m_strTextureAtlas_Depth = "0123456789-m"
        m_intTextureAtlas_Depth = MakeTextureAtlas(m_strTextureAtlas_Depth, Color.FromArgb(m_YF_Model.設定.DepthColor))
    End Sub

    ''' <summary>
    ''' ds_項目 must hold at least one entry sorted by ItemValue. For thresholds 10, 20 and 30, a
    ''' value of 15 gets the color of 20, 35 gets the last, 30, and 5 gets the first.
    ''' </summary>
    Public Function PaintColor(ByVal value As Decimal, ByVal ds_項目 As YFIND_Model.YFINDSettings.Data()) As Color
        Dim fds_項目 = ds_項目.First().ItemValue

        Dim showData As YFIND_Model.YFINDSettings.Data
        If value > fds_項目 Then
            ' Only the entries before the last are searched. When none is large enough, the last
            ' entry is the fallback.
            showData = Enumerable.Range(0, ds_項目.Count - 1) _
               .Select(Function(index) ds_項目(index)) _
               .Where(Function(data)
                          If data.ItemValue >= value Then
                              Return True
                          Else
                              Return False
                          End If
                      End Function) _
               .FirstOrDefault
            If showData Is Nothing Then
                showData = ds_項目.Last
            End If
        Else
            showData = ds_項目.First
        End If
        Return Color.FromArgb(showData.PileColor)
    End Function

    ''' <summary>
    ''' A linear 0 to 1 fraction between the first and last ItemValue: with 10 and 30, a value of 20
    ''' gives 0.5. A value at or below the first gives 0, and a flat or falling range gives 1.
    ''' </summary>
    Public Function ReachedRate(ByVal value As Decimal, ByVal ds_項目 As YFIND_Model.YFINDSettings.Data()) As Decimal
        If (value - ds_項目.First().ItemValue) > 0 Then
            If (ds_項目.Last().ItemValue - ds_項目.First().ItemValue) > 0 Then
                Return Math.Min(Math.Max((value - ds_項目.First().ItemValue) / (ds_項目.Last().ItemValue - ds_項目.First().ItemValue), 0), 1)
            Else
                Return 1
            End If
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Draws an unlit filled disc at height z, colored by the pass or fail decision, and then a
    ''' dark outline. Lighting is switched back on at the end.
    ''' </summary>
    Private Sub CylinderTopOrBottomSurface(ByVal x As Decimal, ByVal y As Decimal, ByVal z As Decimal, ByVal r As Decimal, ByVal item1 As Color, ByVal decision As YFIND_Model.Pile.合否判定, ByVal bottom As Boolean)
        GL.Disable(EnableCap.Lighting)
        Dim clr As Color
        Select Case decision
            Case YFIND_Model.Pile.合否判定.Pass
                clr = Color.FromArgb(m_YF_Model.設定.GeneAdminColor)
            Case YFIND_Model.Pile.合否判定.Fail
                clr = Color.FromArgb(m_YF_Model.設定.FailColor)
            Case Else
                clr = item1
        End Select

        ' For the bottom, y is mirrored, which reverses the winding. With back faces culled and
        ' counterclockwise front faces, the bottom disc then faces down and shows from below.
        Dim sign As Integer = If(bottom, -1, 1)

        GL.Color3(clr)

        '塗りつぶされた円を描く
        GL.Begin(PrimitiveType.TriangleFan)
        GL.Vertex3(x, y, z)
        ' The fan starts at the center. There are ro_TotalVertex_Polygon + 1 rim points because
        ' the last one repeats angle 0 to close the disc.
        For Each tpl In Enumerable.Range(0, ro_TotalVertex_Polygon + 1).Select(Function(vertex) 2 * Math.PI * vertex / ro_TotalVertex_Polygon).Select(Function(rad) New With {.Cos = Math.Cos(rad), .Sin = Math.Sin(rad)})
            GL.Vertex3(x + r * tpl.Cos, y + sign * r * tpl.Sin, z)
        Next
        GL.End()

        GL.Color3(Color.FromArgb(60, 60, 60))
        GL.LineWidth(2)

        GL.Begin(PrimitiveType.LineLoop)
        ' The outline does not need the mirrored y, because lines are not culled. LineLoop closes
        ' itself, so no repeated point is needed.
        For Each tpl In Enumerable.Range(0, ro_TotalVertex_Polygon).Select(Function(vertex) 2 * Math.PI * vertex / ro_TotalVertex_Polygon).Select(Function(rad) New With {.Cos = Math.Cos(rad), .Sin = Math.Sin(rad)})
            GL.Vertex3(x + r * tpl.Cos, y + r * tpl.Sin, z)
        Next
        GL.End()
        GL.Enable(EnableCap.Lighting)
    End Sub

    ''' <summary>
    ''' A zero-height side is skipped. Otherwise the strip alternates top and bottom vertices at
    ''' each angle, and the last angle repeats the first to close the tube.
    ''' </summary>
    Private Sub CylinderSideSurface(ByVal x As Decimal, ByVal y As Decimal, ByVal zTop As Decimal, ByVal zBottom As Decimal, ByVal r As Decimal, ByVal item1 As Color)
        If zTop <> zBottom Then
            GL.Color3(item1)
            GL.Begin(PrimitiveType.TriangleStrip)
            For Each tpl In Enumerable.Range(0, ro_TotalVertex_Polygon + 1).Select(Function(vertex) 2 * Math.PI * vertex / ro_TotalVertex_Polygon).Select(Function(rad) New With {.Cos = Math.Cos(rad), .Sin = Math.Sin(rad)})
                ' The normal points straight out from the axis, so the lit side is shaded round.
                GL.Normal3(tpl.Cos, tpl.Sin, 0)
                For Each z In {zTop, zBottom}
                    GL.Vertex3(x + r * tpl.Cos, y + r * tpl.Sin, z)
                Next
            Next
            GL.End()
        End If
    End Sub

    ''' <summary>
    ''' Draws a thin silver outline at height z, without lighting so the color stays exact.
    ''' </summary>
    Private Sub CylinderTopOrBottomLine(ByVal x As Decimal, ByVal y As Decimal, ByVal z As Decimal, ByVal r As Decimal)
        GL.Disable(EnableCap.Lighting)
        GL.LineWidth(1.0F)
        GL.Color3(Color.Silver)

        GL.Begin(PrimitiveType.LineLoop)
        For Each tpl In Enumerable.Range(0, ro_TotalVertex_Polygon).Select(Function(vertex) 2 * Math.PI * vertex / ro_TotalVertex_Polygon).Select(Function(rad) New With {.Cos = Math.Cos(rad), .Sin = Math.Sin(rad)})
            GL.Vertex3(x + r * tpl.Cos, y + r * tpl.Sin, z)
        Next
        GL.End()
        GL.Enable(EnableCap.Lighting)
    End Sub

    Private Sub CylinderSideLine(ByVal x As Decimal, ByVal y As Decimal, ByVal zTop As Decimal, ByVal zBottom As Decimal, ByVal r As Decimal)
        If zTop <> zBottom Then
            GL.Disable(EnableCap.Lighting)
            GL.LineWidth(1.0F)
            GL.Color3(Color.Silver)

            GL.Begin(PrimitiveType.Lines)
            ' Each of the ro_TotalVertex_Line angles adds one vertical segment from zTop to
            ' zBottom, drawn as separate line pairs.
            For Each tpl In Enumerable.Range(0, ro_TotalVertex_Line).Select(Function(vertex) 2 * Math.PI * vertex / ro_TotalVertex_Line).Select(Function(rad) New With {.Cos = Math.Cos(rad), .Sin = Math.Sin(rad)})
                For Each z In {zTop, zBottom}
                    GL.Vertex3(New Vector3(x + r * tpl.Cos, y + r * tpl.Sin, z))
                Next
            Next
            GL.End()
            GL.Enable(EnableCap.Lighting)
        End If
    End Sub

    ''' <summary>
    ''' Collects four heights for each pile: actual top, actual top minus maximum depth, and the
    ''' planned top minus 空堀長 with and without 改良長. The list is sorted ascending so callers can read
    ''' the lowest and highest from its ends.
    ''' </summary>
    Private Function Get_HeightList() As List(Of Double)
        Dim _ListHeight As New List(Of Double)
        For i As Integer = 0 To m_YF_Model.杭.Count - 1
            Dim 誘導目標Z As Decimal = Get誘導目標Z(m_YF_Model.杭(i))
            Dim 誘導実績Z As Decimal = Get誘導実績Z(m_YF_Model.杭(i))
            Dim 空堀長 As Decimal = m_YF_Model.杭(i).空堀長
            Dim 改良長 As Decimal = m_YF_Model.杭(i).改良長
            ' m_MaxDepths is read by the same index as 杭, so both must have the same length and
            ' order.
            Dim MaxDepth As Decimal = m_MaxDepths(i)

            _ListHeight.Add(誘導実績Z)
            _ListHeight.Add(誘導実績Z - MaxDepth)
            _ListHeight.Add(誘導目標Z - 空堀長)
            _ListHeight.Add(誘導目標Z - 空堀長 - 改良長)
        Next
        _ListHeight.Sort()
        Return _ListHeight
    End Function

End Class
