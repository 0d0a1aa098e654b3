// NEXT and PREV move the selection one place among the carousel's items, giving each item its
// class by its distance from the selected one, as slider.html is written at start.
var items = document.querySelectorAll('#carousel > div');
var selected = 0;
for (var i = 0; i < items.length; i++) {
  if (items[i].className === 'selected') selected = i;
}

function select(index) {
  if (index < 0 || index >= items.length) return;
  selected = index;
  var classes = { '-2': 'prevLeftSecond', '-1': 'prev', '0': 'selected', '1': 'next', '2': 'nextRightSecond' };
  for (var i = 0; i < items.length; i++) {
    items[i].className = classes[i - selected] || (i < selected ? 'hideLeft' : 'hideRight');
  }
}

document.getElementById('next').onclick = function () { select(selected + 1); };
document.getElementById('prev').onclick = function () { select(selected - 1); };
