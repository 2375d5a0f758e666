# DendroTools: Double Mass Analysis.
# Cumulative sums of Variable 1 (x) and Variable 2 (y); a breakpoint is the first year of a new
# segment, where the slope of cumulative y on cumulative x changes significantly: within a
# segment, the yearly y is regressed through the origin on the yearly x with a change of slope
# from each candidate year that leaves at least segmentpoints years on either side, and the
# candidate with the smallest p-value below probabilitycriterion starts the next segment.
# Reads DoubleMass_RData.txt (Year, Variable 1, Variable 2); writes DoubleMass_ROut.txt.
# Dendro Tools replaces lines 10 and 11 with the settings chosen on the form.
#
segmentpoints<-9
probabilitycriterion<-0.05
dat<-read.table("DoubleMass_RData.txt",header=TRUE,sep="\t",check.names=FALSE,quote="",comment.char="")
x<-dat[,2]
y<-dat[,3]
n<-nrow(dat)
flag<-rep(0,n)
start<-1
repeat {
  best<-NA
  bestp<-probabilitycriterion
  if (n-start+1>=2*segmentpoints) for (k in (start+segmentpoints):(n-segmentpoints+1)) {
    idx<-start:n
    after<-x[idx]*(idx>=k)
    p<-summary(lm(y[idx]~0+x[idx]+after))$coefficients[2,4]
    if (!is.na(p) && p<bestp) { best<-k; bestp<-p }
  }
  if (is.na(best)) break
  flag[best]<-1
  start<-best
}
out<-file("DoubleMass_ROut.txt","w")
writeLines(c("Double Mass Analysis","Breakpoints"),out)
cat(sum(flag),"\n",sep="",file=out)
writeLines("",out)
writeLines(paste("Year",paste("Cumulative",names(dat)[2]),paste("Cumulative",names(dat)[3]),"Breakpoint",sep="\t"),out)
write.table(data.frame(dat[,1],cumsum(x),cumsum(y),flag),out,sep="\t",quote=FALSE,row.names=FALSE,col.names=FALSE)
close(out)
