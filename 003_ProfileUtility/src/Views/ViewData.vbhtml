<!DOCTYPE html>
<!-- The page "/" of the ProcessView web server (ViewModule): every controller's status, from DataGridView1. -->
<html>
<head>
<meta charset="utf-8">
<meta http-equiv="refresh" content="5">
<title>ProcessView</title>
<style>table { border-collapse: collapse; } th, td { border: 1px solid #888; padding: 4px 8px; }</style>
</head>
<body>
<h2>ProcessView: Controllers</h2>
@Model.DataTable1
<p><a href="/data">Process Data</a></p>
</body>
</html>
