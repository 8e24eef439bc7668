// Messages of the back office's pages (themes/Skin1): an alert, then on to a page or back.
function AlertAndGotoUrl(message, url) {
  alert(message);
  location.href = url;
}
function Back() {
  history.back();
}
