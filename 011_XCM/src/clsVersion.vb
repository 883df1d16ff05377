''' <summary>
''' プログラムとデータベースのバージョン（メジャー、マイナー、ビルド、リビジョンの順に比較）。
''' XTM_VERSION の MEG_VER/MIN_VER/BLD_VER/REV_VER がアセンブリバージョンの Major/Minor/Build/Revision に当たります。
''' </summary>
Public Class clsVersion
    Implements IComparable(Of clsVersion)

    ''' <summary>
    ''' All four parts start at 0, so the parameterless constructor, and either other constructor
    ''' given Nothing, all produce 0.0.0.0.
    ''' </summary>
    Private _major As Integer = 0
    Private _minor As Integer = 0
    Private _build As Integer = 0
    Private _revision As Integer = 0

    ''' <summary>
    ''' 0.0.0.0（データベースにバージョンが無い場合）
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' アセンブリのバージョンから（未設定の部分は 0）
    ''' </summary>
    Public Sub New(ByVal ver As System.Version)
        If ver IsNot Nothing Then
            _major = Math.Max(ver.Major, 0)
            _minor = Math.Max(ver.Minor, 0)
            _build = Math.Max(ver.Build, 0)
            _revision = Math.Max(ver.Revision, 0)
        End If
    End Sub

    ''' <summary>
    ''' XTM_VERSION の行から
    ''' </summary>
    Public Sub New(ByVal ver As datVersion)
        If ver IsNot Nothing Then
            _major = ver.MEG_VER
            _minor = ver.MIN_VER
            _build = ver.BLD_VER
            _revision = ver.REV_VER
        End If
    End Sub

    ''' <summary>
    ''' このバージョンが other より新しければ正、古ければ負、同じなら 0。other が Nothing なら正。
    ''' </summary>
    Public Function CompareTo(ByVal other As clsVersion) As Integer Implements IComparable(Of clsVersion).CompareTo
        If other Is Nothing Then
            Return 1
        End If
        If _major <> other._major Then Return _major.CompareTo(other._major)
        If _minor <> other._minor Then Return _minor.CompareTo(other._minor)
        If _build <> other._build Then Return _build.CompareTo(other._build)
        Return _revision.CompareTo(other._revision)
    End Function

End Class
