# DendroTools: Compute Spline.
# The n-year cubic smoothing spline of the series for each n in n_year: the spline whose
# frequency response is 50% at a wavelength of n years, evaluated at each data year.
# Reads Spline_RData.txt (Year, value; missing years left out); writes Spline_ROut.txt: two
# header lines, the series mean, a column header, then "year<TAB>spline 1..spline N" per row.
# For unit spacing the smoothing spline's response at frequency w is
# 1/(1+lambda*12*(1-cos(w))^2/(2+cos(w))), so 50% at w = 2*pi/n sets lambda; smooth.spline
# scales the years to [0,1], which divides lambda by the cube of the span.
# Dendro Tools replaces lines 10 and 11 with the number of splines and their lengths.
splines<-2
n_year<-c(20,50)
dat<-read.table("Spline_RData.txt",header=TRUE,sep="\t",check.names=FALSE,quote="",comment.char="")
x<-dat[,1]
y<-dat[,2]
fits<-sapply(n_year[1:splines],function(n) {
  w<-cos(2*pi/n)
  lambda<-(2+w)/(12*(1-w)^2)
  predict(smooth.spline(x,y,all.knots=TRUE,lambda=lambda/diff(range(x))^3),x)$y
})
out<-file("Spline_ROut.txt","w")
writeLines(c("Spline","Mean"),out)
cat(mean(y),"\n",sep="",file=out)
writeLines(paste(c("Year",paste0(n_year[1:splines],"-Year")),collapse="\t"),out)
write.table(data.frame(x,round(fits,6)),out,sep="\t",quote=FALSE,row.names=FALSE,col.names=FALSE)
close(out)
